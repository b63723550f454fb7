' Prepares shared application state before the main form appears, and saves the chosen language
' when the application closes. OnInitialize runs a fixed sequence. It exits if another tool's
' process is running, then loads the language dictionary. Only if that succeeds does it fill the
' sensor lists and sensor value tables in MainControlModule and delete the old communication log.
' The language lookup reads every XML file in the LanguageFiles folder and matches each file's
' root element name against the saved language string, recording each file's language name in
' dictLngNameFromXML. Apart from the process check, only a failure to load the language stops
' startup; other failures are swallowed and shown only when debugBl is set.
Imports System.Reflection
Imports System.IO
Imports System.Xml
Imports D9001D


Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

        End Sub

        ''' <summary>
        ''' The current UI culture is set before the sub Startup() is been executed
        ''' </summary>
        ''' <param name="commandLineArgs"></param>
        ''' <returns></returns>
        Protected Overrides Function OnInitialize(ByVal commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean

            Dim isOpen As Boolean = False

            ''---------------------------------------check if PboTool is open----------------------------------------------
            isOpen = isPboToolAlive()
            ' Killing this process means none of the loading below runs. The message box blocks
            ' until the user closes it, and then Kill ends the process outright instead of
            ' returning here.
            If isOpen Then
                ''---------------------------------kill rainbowPlus-----------------------------------------
                killCurrentProcess()
            End If

            ''-----------------------------------------Splash screen--------------------------------------------
            '''' Set the minimum time (ms) the Splash form is shown on the screen
            Me.MinimumSplashScreenDisplayTime = 800

            ''-----------------------------------------Language definitions-------------------------------------------
            Dim strLangSelect As String = softwareLanguageStr

            ' languageDict is the shared dictionary used for translated text. It must be loaded
            ' before the remaining steps, because a failure here ends initialization early.
            languageDict = returnLangDict(strLangSelect)
            ' Returning False from OnInitialize stops the application framework from starting, so
            ' no main form appears. setLanguage has already shown the reason to the user.
            If languageDict Is Nothing Then
                Return False
            End If

            ''------------------------------------------ Check XML Files for Sensor Types-------------------------------
            FindSenderType()

            ''------------------------------------Load Sender Values from XML/Sensor/Sensor_D500.xml
            LoadSenderValuesFromXML()

            ''------------------------------------ Delete communication LogFile -----------------------------------------
            Call DelLogFile()

            ''------------------------------------------------------------------------------

            Return MyBase.OnInitialize(commandLineArgs)
        End Function

        ''' <summary>
        ''' Looks for any running process with the given name, which GetProcessesByName matches
        ''' without the .exe extension. A count above zero means the other tool is open.
        ''' </summary>
        Private Function isPboToolAlive() As Boolean
            Dim ret As Boolean = False
            Dim proccessName As String = "PboToPrm"
            Dim pboToolProcess() As Process = Process.GetProcessesByName(proccessName)
            If pboToolProcess.Length > 0 Then ''open
                Return True
            Else
                Return ret
            End If
        End Function
        Private Sub killCurrentProcess()
            MsgBox("Rainbow Plus and PboToPrm can not be started at the same time!" & ControlChars.NewLine &
                   "Please turn off PboToPrm application...", MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Dim currentProcess As String = Process.GetCurrentProcess.ProcessName
            Process.GetCurrentProcess.Kill()
        End Sub
        ''' <summary>
        ''' Deletes the communication log next to the executable so each run starts with a fresh
        ''' log. Nothing happens if the file is absent.
        ''' </summary>
        Private Sub DelLogFile()
            Dim fileName As String
            Dim locationPath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

            fileName = locationPath & "\CommunicationLogFile.txt"
            If System.IO.File.Exists(fileName) Then
                My.Computer.FileSystem.DeleteFile(fileName)
            End If
        End Sub

        ''' <summary>
        ''' Passes a Nothing result from setLanguage straight through, which makes OnInitialize
        ''' abort.
        ''' </summary>
        Private Function returnLangDict(ByVal softLangStr As String) As Dictionary(Of String, String)
            Dim langDict As Dictionary(Of String, String) = Nothing
            langDict = setLanguage(softLangStr)
            Return langDict
        End Function

        ''' <summary>
        ''' Builds the key-to-text dictionary for the requested language. It lists the XML files in
        ''' LanguageFiles and picks the one whose root name equals the language string via
        ''' ReturnFilePath, falling back to ENGLISH.xml when none matches. Each failure path shows a
        ''' message box and returns Nothing: a missing folder, an empty folder, or a file that
        ''' cannot be read.
        ''' </summary>
        Private Function setLanguage(ByVal _softLangStr As String) As Dictionary(Of String, String)

            Dim SampleData As New DataSet
            Dim dt As DataTable
            Dim di As IO.DirectoryInfo     'SubFolder's information
            Dim aryFi As IO.FileInfo()
            Dim locationPath As String
            Dim langFilePath As String
            Dim lngDic As New Dictionary(Of String, String)
            langFilePath = ""

            Dim languageSubFolder As String = ""

            locationPath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            languageSubFolder = locationPath & "\LanguageFiles"

            di = New IO.DirectoryInfo(languageSubFolder)

            ' GetFiles throws when the folder does not exist, and this is treated as a broken
            ' installation.
            Try
                aryFi = di.GetFiles("*.xml")
            Catch e As Exception
                Dim message As String = ""
                message = "There is not found 'LanguageFiles' folder on " & locationPath & ControlChars.NewLine
                message &= ControlChars.NewLine & "You must re-install the program!"
                MessageBox.Show(e.Message & ControlChars.NewLine & message, _
                                "Rainbow Plus", _
                                 MessageBoxButtons.OK, _
                                 MessageBoxIcon.Error)
                Return Nothing
            End Try


            If aryFi.Length < 1 Then
                Dim message As String = ""
                message = "There is not any language files on " & languageSubFolder & ControlChars.NewLine
                message &= ControlChars.NewLine & "You must re-install the program!"
                MessageBox.Show(message, _
                                "Rainbow Plus", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                Return Nothing
            Else
                ' ReturnFilePath reads every listed file, so it also fills dictLngNameFromXML as a
                ' side effect.
                langFilePath = ReturnFilePath(aryFi, _softLangStr)

                If langFilePath = "" Then
                    MessageBox.Show(_softLangStr & " Language File Not Found", "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' The fallback path is not checked here. If ENGLISH.xml is also missing,
                    ' ReadXml below throws and the catch returns Nothing.
                    langFilePath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\LanguageFiles\ENGLISH.xml"
                End If

                Try
                    SampleData.ReadXml(langFilePath)
                    ' Column 0 of each StringLanguage row is the key and column 1 the translated
                    ' text. A file without that table leaves dt as Nothing, so the loop throws
                    ' into the catch.
                    dt = SampleData.Tables("StringLanguage")

                    For Each row As System.Data.DataRow In dt.Rows ''items
                        ' Keys that appear more than once keep the first text. For example, two
                        ' rows with the same key and texts A then B leave A.
                        If Not lngDic.ContainsKey(CStr(row(0))) Then
                            lngDic.Add(CStr(row(0)), CStr(row(1)))
                        End If
                    Next
                Catch e As Exception
                    MessageBox.Show(e.Message, _
                                    "Rainbow Plus", _
                                     MessageBoxButtons.OK, _
                                     MessageBoxIcon.Error)
                    Return Nothing
                End Try
                Return lngDic
            End If
        End Function

        ''' <summary>
        ''' Stores the current language so the next start loads the same language file. Failures are
        ''' reported only in debug mode.
        ''' </summary>
        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shutdown
            Try
                My.Settings.SoftwareLanguageStr = MainControlModule.softwareLanguageStr
            Catch ex As Exception
                If debugBl = True Then
                    MessageBox.Show("ApplicationEvents/MyApplication_Shutdown() -->" & ControlChars.NewLine & ex.Message, _
                                    MBVariable.MsgBxPrgTitleStr, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Returns the full path of the last file whose root element name equals lngSoft, or an
        ''' empty string when none matches. Each file's name is stored in dictLngNameFromXML under a
        ''' counter starting at 0 in listing order, so three files give keys 0, 1 and 2. An
        ''' unreadable file ends the loop: later files are neither matched nor recorded, and a match
        ''' found before it is still returned.
        ''' </summary>
        Private Function ReturnFilePath(ByVal xmlFileInfoList As System.IO.FileInfo(), ByVal lngSoft As String) As String
            Dim filePathStr As String = ""
            Dim sampleData As New DataSet
            Dim key As Integer
            key = 0

            Dim langNameFromXML As String

            Try
                For Each item As IO.FileInfo In xmlFileInfoList
                    langNameFromXML = ""
                    ' Reset clears the tables and name from the previous file, so DataSetName
                    ' reflects only the current file.
                    sampleData.Reset()
                    sampleData.ReadXml(item.FullName)

                    langNameFromXML = sampleData.DataSetName
                    ''----------------------Works for english.xml-------------------------
                    If langNameFromXML = lngSoft Then
                        filePathStr = item.FullName
                    End If

                    dictLngNameFromXML.Add(key, langNameFromXML)
                    key = key + 1
                Next
            Catch ex As Exception
                If debugBl = True Then
                    MessageBox.Show("ApplicationEvents/ReturnFilePath() -->" & ControlChars.NewLine & ex.Message, _
                                    MBVariable.MsgBxPrgTitleStr, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                End If
            End Try
            Return filePathStr
        End Function

        ''' <summary>
        ''' Return the type of (ambient/outset) present/temperature/percentage sender  
        ''' </summary>
        ''' <returns></returns>
        Private Function FindSenderType() As Dictionary(Of Integer, String)
            Dim senderKey_type As String = ""
            Dim senderKey_typeDict_return As New Dictionary(Of Integer, String)

            Dim i As Integer = 0
            ' Fills the shared sensor lookups from the SensorType table of whichever XML file
            ' GetFiles lists first in the Sensor folder. Each row gets a running id starting at 0.
            ' That id is the key in both allSenderDict (column 1, the name) and allSenderTypeDict
            ' (column 2, the type code), so the two can be joined by id.
            Try
                Dim locationPath As String
                Dim senderSubfolder As String = ""

                locationPath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
                senderSubfolder = locationPath & "\Sensor"
                Dim di As New IO.DirectoryInfo(senderSubfolder)
                Dim aryFi As IO.FileInfo() = di.GetFiles("*.xml")

                Dim sampleData As New DataSet
                sampleData.Reset()
                ' An empty Sensor folder makes aryFi(0) throw, and the catch then leaves all
                ' sensor lookups empty.
                sampleData.ReadXml(aryFi(0).FullName)
                Dim dt_sensorType As DataTable = sampleData.Tables("SensorType")

                ' If a row fails to convert, the rows before it stay in the shared dictionaries
                ' and the rest are skipped.
                For Each row As System.Data.DataRow In dt_sensorType.Rows ''items
                    ''------------------------------------------------------Globale variables-------------------------------------------------
                    MainControlModule.allSenderDict.Add(i, CStr(row(1)))              '''all sensors (id, Value)
                    ' A type code other than 0, 1 or 2 is still stored here but is added to none
                    ' of the three name lists below.
                    MainControlModule.allSenderTypeDict.Add(i, CInt(row(2)))          ''' id - type
                    '0 - ambient/outset press; 1 - ambient/outset temper; 2 - ambient/outset perc.
                    Select Case row(2)

                        Case 0
                            MainControlModule.SndPresTypeStrXML.Add(row(1))
                        Case 1
                            MainControlModule.SndTempTypeStrXML.Add(row(1))
                        Case 2
                            MainControlModule.SndPercTypeStrXML.Add(row(1))
                    End Select
                    ''------------------------------------------------------------------------------------------------------------
                    i = i + 1
                Next
            Catch ex As Exception
                If debugBl = True Then
                    MessageBox.Show("ApplicationEvents/FindSenderType()-->" & ControlChars.NewLine & ex.Message,
                                MBVariable.MsgBxPrgTitleStr,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                End If
            End Try
            Return senderKey_typeDict_return
        End Function

        ''' <summary>
        ''' Load Sender Values from XML/Sensor/Sensor_D500.xml
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub LoadSenderValuesFromXML()
            ' Builds one key-to-value dictionary per Values node under SENSOR/SensorType and
            ' appends it to listOfSenderValuesDict, so list index n belongs to the nth Values node
            ' in document order. Within a node, children 0 through 15 are read, giving 16 entries.
            ' Each entry takes its key from its second child and its value from its third, and a
            ' repeated key overwrites the earlier value.
            Try
                Dim senderSubfolder As String = ""
                Dim locationPath As String
                locationPath = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)
                senderSubfolder = locationPath & "\Sensor\Sensor_D500.xml"

                Dim xmlDoc As New XmlDocument()
                xmlDoc = New XmlDocument()
                xmlDoc.Load(senderSubfolder)

                Dim type_list As XmlNodeList = xmlDoc.SelectNodes("/SENSOR/SensorType/Values")
                Dim text_list_dict As XmlNodeList = xmlDoc.SelectNodes("/SENSOR/SensorType/Text")

                For Each i_node As XmlNode In type_list
                    Dim senderVal_dict As New Dictionary(Of Integer, Integer)
                    Dim y As Integer = 0

                    ' A node with fewer than 16 children makes Item return Nothing and throw. The
                    ' catch then stops the whole load, keeping only the dictionaries already
                    ' appended.
                    Do
                        Dim key As Integer = CInt(i_node.ChildNodes.Item(y).ChildNodes.Item(1).InnerText)
                        Dim value As Integer = CInt(i_node.ChildNodes.Item(y).ChildNodes.Item(2).InnerText)

                        senderVal_dict(key) = value
                        y += 1
                    Loop Until y > 15

                    listOfSenderValuesDict.Add(senderVal_dict)

                Next
            Catch ex As Exception
                If debugBl = True Then
                    MessageBox.Show("ApplicationEvents/LoadSenderValuesFromXML()-->" & ControlChars.NewLine & ex.Message, _
                                    MBVariable.MsgBxPrgTitleStr, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                End If
            End Try
        End Sub


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''''''''''''''''''Add new language to xml file'''''''''''''''''''''''''''''''''''''''''
        ''' <summary>
        ''' Add new language into xml file - you only need to create a new txt file as is the one named "Chinese.txt"
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub AddNewLanguage()
            ' Generates a language file from the English template in the executable folder. Each
            ' row's text is replaced with the line at the same position from the text file read by
            ' BringTxt, while Key and No are copied from columns 0 and 2. The root element written
            ' here becomes the DataSetName that ReturnFilePath compares with the saved language
            ' string, so it must equal that string for the file to be picked.
            Try
                Dim oDS As New DataSet
                Dim oDT1 As New DataTable
                Dim strArr(2714) As String
                Dim filePath As String = ""
                Dim locationPath As String

                locationPath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
                filePath = locationPath & "\ENGLISH1.xml"

                oDS.ReadXml(filePath)
                oDT1 = oDS.Tables("StringLanguage")

                strArr = BringTxt()

                filePath = locationPath & "\Chinesee.xml"
                Dim w As New XmlTextWriter(filePath, System.Text.Encoding.UTF8)
                w.WriteStartDocument(True)
                w.Formatting = Formatting.Indented
                w.Indentation = 2
                w.WriteStartElement("_CHINESE")

                Dim iii As Integer = 0
                ' Row n pairs with text line n, so the third template row gets the third line of
                ' the text file.
                For Each dr As System.Data.DataRow In oDT1.Rows
                    w.WriteStartElement("StringLanguage")

                    w.WriteStartElement("Key")
                    w.WriteValue(dr(0))
                    w.WriteEndElement()

                    w.WriteStartElement("Value")
                    w.WriteValue(strArr(iii).ToString)
                    w.WriteEndElement()

                    w.WriteStartElement("No")
                    w.WriteValue(dr(2))
                    w.WriteEndElement()
                    w.WriteEndElement()
                    iii = iii + 1
                Next
                w.WriteEndElement()
                ' Close finishes the open elements and flushes the writer, so the file on disk is
                ' complete only after this call.
                w.Close()
            Catch ex As Exception
                If debugBl = True Then
                    MessageBox.Show(ex.Message & ControlChars.NewLine & "AddNewLanguage()-->", _
                                    MBVariable.MsgBxPrgTitleStr, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                End If
            End Try
        End Sub
        ''' <summary>
        ''' Return: An Array of strings, every line is an array's node
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function BringTxt() As String()

            ' Reads the text file as UTF-8 into a fixed array of 2715 slots (indices 0 to 2714),
            ' one line per slot in file order. Slots past the last line stay Nothing. A file
            ' longer than 2715 lines throws IndexOutOfRangeException, which AddNewLanguage
            ' catches.
            Dim locationPath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            Dim filePath As String = locationPath & "\Chinesee.txt"

            Dim retnStrArr(2714) As String
            Dim i As Integer = 0
            For Each strLine As String In System.IO.File.ReadAllLines(filePath, System.Text.Encoding.UTF8)
                retnStrArr(i) = strLine.ToString
                i = i + 1
            Next
            Return retnStrArr

        End Function

    End Class

End Namespace
