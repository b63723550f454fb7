Imports System.IO
Imports System.Net.Sockets
Imports System.Reflection

' What the tests of the program share: the device stand-in as a process, the program's own
' start (language and sensor files), and the message boxes the program's code raises, which are
' answered and recorded so that a test can read what the code said.
Public Module ProgramRun

    Private ReadOnly Here As String = Path.GetDirectoryName(GetType(ProgramRun).Assembly.Location)

    ''' <summary>Starts the device stand-in serving the type code on a free port of 127.0.0.1.</summary>
    Public Function StartDevice(ByVal typeCode As Integer, ByRef port As Integer, Optional ByVal valuesFile As String = Nothing) As Process
        Dim probe As New TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim exe As String = Path.GetFullPath(Path.Combine(Here, "..", "..", "..", "..", "stubs", "DeviceStandIn", "bin", "Debug", "net48", "DeviceStandIn.exe"))
        Dim args As String = exe & " --port " & port & " --type " & typeCode & If(valuesFile Is Nothing, "", " --values " & valuesFile)
        Dim device As Process = Process.Start(New ProcessStartInfo("mono", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        device.StandardOutput.ReadLine()   ' the line it prints once it listens
        device.StandardOutput.ReadToEndAsync()   ' the lines it prints a request are read away, or a full pipe stops it
        Return device
    End Function

    ''' <summary>A path for a file that the program's file dialogs are answered with, in a folder of its own (Mono's dialog lists the whole folder it opens in).</summary>
    Public Function DialogFile(ByVal name As String) As String
        Return Path.Combine(Directory.CreateDirectory(Path.Combine(Here, "DialogFiles")).FullName, name)
    End Function

    Private Initialized As Boolean

    ''' <summary>Runs the program's own OnInitialize (language dictionary, sensor files, log file) without the splash screen, once a process as the program does (its sensor lists take their ids only once).</summary>
    Public Function InitializeProgram() As Boolean
        If Initialized Then Return True
        Dim app As New Global.My.MyApplication
        Dim init As MethodInfo = GetType(Global.My.MyApplication).GetMethod("OnInitialize", BindingFlags.Instance Or BindingFlags.NonPublic)
        Initialized = CBool(init.Invoke(app, New Object() {New ObjectModel.ReadOnlyCollection(Of String)(New List(Of String) From {"/nosplash"})}))
        Return Initialized
    End Function

    ''' <summary>
    ''' Runs an action of the program's code; every message box it raises meanwhile is answered
    ''' with its first button, and its text is handed back.
    ''' </summary>
    Public Function MessagesDuring(ByVal action As Action) As List(Of String)
        Dim said As New List(Of String)
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If f.GetType().Name = "MessageBoxForm" Then
                                            ' Mono draws the message itself, so it is read from the box.
                                            said.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                                            f.Close()
                                        End If
                                    Next
                                End Sub
        answer.Start()
        Try
            action()
        Finally
            answer.Stop()
        End Try
        Return said
    End Function

    ''' <summary>
    ''' Runs a job of the program's code and answers what it asks: a file dialog gets the reply as its
    ''' file name and Save/Open, an input box the reply and OK, a message box Yes or OK, while it shows
    ''' (Mono keeps hidden file dialogs among the open forms). Hands back the message boxes' texts.
    ''' </summary>
    Public Function Answering(ByVal reply As String, ByVal action As Action) As List(Of String)
        Dim said As New List(Of String)
        Dim pressing As New List(Of Form)
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso Not pressing.Contains(x)).ToList()
                                        Dim all As List(Of Control) = AllControls(f)
                                        Dim ok As Button = all.OfType(Of Button)().FirstOrDefault(Function(b) {"Yes", "OK", "Open", "Save"}.Contains(b.Text.Replace("&", "")))
                                        Dim box As Control = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                                        If box Is Nothing Then box = all.OfType(Of TextBox)().FirstOrDefault()
                                        If f.GetType().Name = "MessageBoxForm" Then
                                            said.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                                            box = Nothing
                                        ElseIf box Is Nothing OrElse Not f.Modal Then
                                            Continue For
                                        End If
                                        If box IsNot Nothing Then box.Text = reply
                                        ' Pressed once this tick has returned, so that a box the dialog raises in turn is answered too.
                                        pressing.Add(f)
                                        ' A press that throws (Mono's file dialog reads ~/.recently-used) closes the dialog, and the job then fails on what it said.
                                        f.BeginInvoke(Sub()
                                                          Try
                                                              If ok IsNot Nothing Then ok.PerformClick() Else f.Close()
                                                          Catch ex As Exception
                                                              said.Add(ex.Message)
                                                              f.Close()
                                                          End Try
                                                          pressing.Remove(f)
                                                      End Sub)
                                    Next
                                End Sub
        answer.Start()
        Try
            action()
        Finally
            answer.Stop()
        End Try
        Return said
    End Function

    Private Function AllControls(ByVal c As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In c.Controls
            all.Add(child)
            all.AddRange(AllControls(child))
        Next
        Return all
    End Function

    ''' <summary>Lets the program run until the condition holds, a minute at the most.</summary>
    Public Sub WaitUntil(ByVal condition As Func(Of Boolean))
        Dim until As Date = Date.Now.AddSeconds(60)
        While Not condition() AndAlso Date.Now < until
            Pump(100)
        End While
    End Sub

    ''' <summary>Lets the message loop run the windows' timers and events for a while.</summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        While Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>The control of that name on a window, wherever it sits.</summary>
    Public Function Find(Of T As Control)(ByVal frm As Control, ByVal name As String) As T
        Return CType(frm.Controls.Find(name, True)(0), T)
    End Function

End Module
