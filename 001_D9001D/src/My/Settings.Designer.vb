Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ENGLISH")>  _
        Public Property SoftwareLanguageStr() As String
            Get
                Return CType(Me("SoftwareLanguageStr"),String)
            End Get
            Set
                Me("SoftwareLanguageStr") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LangFilePathStr() As String
            Get
                Return CType(Me("LangFilePathStr"),String)
            End Get
            Set
                Me("LangFilePathStr") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CnfgPrmPath() As String
            Get
                Return CType(Me("CnfgPrmPath"),String)
            End Get
            Set
                Me("CnfgPrmPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property EvntRcrdPath() As String
            Get
                Return CType(Me("EvntRcrdPath"),String)
            End Get
            Set
                Me("EvntRcrdPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MainTabPg() As Integer
            Get
                Return CType(Me("MainTabPg"),Integer)
            End Get
            Set
                Me("MainTabPg") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property D411_Selected_Page() As Integer
            Get
                Return CType(Me("D411_Selected_Page"),Integer)
            End Get
            Set
                Me("D411_Selected_Page") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property THDSclIx_UsrSet() As Integer
            Get
                Return CType(Me("THDSclIx_UsrSet"),Integer)
            End Get
            Set
                Me("THDSclIx_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property ScopeSclIx_UsrSet() As Integer
            Get
                Return CType(Me("ScopeSclIx_UsrSet"),Integer)
            End Get
            Set
                Me("ScopeSclIx_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property UsrSt_PassEnb() As Boolean
            Get
                Return CType(Me("UsrSt_PassEnb"),Boolean)
            End Get
            Set
                Me("UsrSt_PassEnb") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property UsrPgPrmIx1() As Integer
            Get
                Return CType(Me("UsrPgPrmIx1"),Integer)
            End Get
            Set
                Me("UsrPgPrmIx1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property UsrPgPrmIx2() As Integer
            Get
                Return CType(Me("UsrPgPrmIx2"),Integer)
            End Get
            Set
                Me("UsrPgPrmIx2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property UsrPgPrmIx3() As Integer
            Get
                Return CType(Me("UsrPgPrmIx3"),Integer)
            End Get
            Set
                Me("UsrPgPrmIx3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property UsrPgPrmIx4() As Integer
            Get
                Return CType(Me("UsrPgPrmIx4"),Integer)
            End Get
            Set
                Me("UsrPgPrmIx4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property UsrPgPrmIx5() As Integer
            Get
                Return CType(Me("UsrPgPrmIx5"),Integer)
            End Get
            Set
                Me("UsrPgPrmIx5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property UsrPgPrmIx6() As Integer
            Get
                Return CType(Me("UsrPgPrmIx6"),Integer)
            End Get
            Set
                Me("UsrPgPrmIx6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public Property UsrPgPrmIx7() As Integer
            Get
                Return CType(Me("UsrPgPrmIx7"),Integer)
            End Get
            Set
                Me("UsrPgPrmIx7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property UsrPgPrmIx8() As Integer
            Get
                Return CType(Me("UsrPgPrmIx8"),Integer)
            End Get
            Set
                Me("UsrPgPrmIx8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property UsrPgPrmIx9() As Integer
            Get
                Return CType(Me("UsrPgPrmIx9"),Integer)
            End Get
            Set
                Me("UsrPgPrmIx9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("9")>  _
        Public Property UsrPgPrmIx10() As Integer
            Get
                Return CType(Me("UsrPgPrmIx10"),Integer)
            End Get
            Set
                Me("UsrPgPrmIx10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property UsrPgPrmIx11() As Integer
            Get
                Return CType(Me("UsrPgPrmIx11"),Integer)
            End Get
            Set
                Me("UsrPgPrmIx11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11")>  _
        Public Property UsrPgPrmIx12() As Integer
            Get
                Return CType(Me("UsrPgPrmIx12"),Integer)
            End Get
            Set
                Me("UsrPgPrmIx12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 1")>  _
        Public Property UserRelay1() As String
            Get
                Return CType(Me("UserRelay1"),String)
            End Get
            Set
                Me("UserRelay1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 2")>  _
        Public Property UserRelay2() As String
            Get
                Return CType(Me("UserRelay2"),String)
            End Get
            Set
                Me("UserRelay2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 3")>  _
        Public Property UserRelay3() As String
            Get
                Return CType(Me("UserRelay3"),String)
            End Get
            Set
                Me("UserRelay3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 4")>  _
        Public Property UserRelay4() As String
            Get
                Return CType(Me("UserRelay4"),String)
            End Get
            Set
                Me("UserRelay4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 5")>  _
        Public Property UserRelay5() As String
            Get
                Return CType(Me("UserRelay5"),String)
            End Get
            Set
                Me("UserRelay5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 6")>  _
        Public Property UserRelay6() As String
            Get
                Return CType(Me("UserRelay6"),String)
            End Get
            Set
                Me("UserRelay6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 7")>  _
        Public Property UserRelay7() As String
            Get
                Return CType(Me("UserRelay7"),String)
            End Get
            Set
                Me("UserRelay7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 8")>  _
        Public Property UserRelay8() As String
            Get
                Return CType(Me("UserRelay8"),String)
            End Get
            Set
                Me("UserRelay8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 9")>  _
        Public Property UserRelay9() As String
            Get
                Return CType(Me("UserRelay9"),String)
            End Get
            Set
                Me("UserRelay9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 10")>  _
        Public Property UserRelay10() As String
            Get
                Return CType(Me("UserRelay10"),String)
            End Get
            Set
                Me("UserRelay10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 11")>  _
        Public Property UserRelay11() As String
            Get
                Return CType(Me("UserRelay11"),String)
            End Get
            Set
                Me("UserRelay11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 12")>  _
        Public Property UserRelay12() As String
            Get
                Return CType(Me("UserRelay12"),String)
            End Get
            Set
                Me("UserRelay12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 13")>  _
        Public Property UserRelay13() As String
            Get
                Return CType(Me("UserRelay13"),String)
            End Get
            Set
                Me("UserRelay13") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 14")>  _
        Public Property UserRelay14() As String
            Get
                Return CType(Me("UserRelay14"),String)
            End Get
            Set
                Me("UserRelay14") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 15")>  _
        Public Property UserRelay15() As String
            Get
                Return CType(Me("UserRelay15"),String)
            End Get
            Set
                Me("UserRelay15") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("User Output 16")>  _
        Public Property UserRelay16() As String
            Get
                Return CType(Me("UserRelay16"),String)
            End Get
            Set
                Me("UserRelay16") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property ConType_UsrSet() As Integer
            Get
                Return CType(Me("ConType_UsrSet"),Integer)
            End Get
            Set
                Me("ConType_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("COM1")>  _
        Public Property PortName_UsrSet() As String
            Get
                Return CType(Me("PortName_UsrSet"),String)
            End Get
            Set
                Me("PortName_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("9600")>  _
        Public Property BaudRt_UsrSet() As Integer
            Get
                Return CType(Me("BaudRt_UsrSet"),Integer)
            End Get
            Set
                Me("BaudRt_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Parity_UsrSet() As Integer
            Get
                Return CType(Me("Parity_UsrSet"),Integer)
            End Get
            Set
                Me("Parity_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RTS_Chck_UsrSet() As Boolean
            Get
                Return CType(Me("RTS_Chck_UsrSet"),Boolean)
            End Get
            Set
                Me("RTS_Chck_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DTR_Chck_UsrSet() As Boolean
            Get
                Return CType(Me("DTR_Chck_UsrSet"),Boolean)
            End Get
            Set
                Me("DTR_Chck_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property DevAddr_Ser_UsrSet() As Byte
            Get
                Return CType(Me("DevAddr_Ser_UsrSet"),Byte)
            End Get
            Set
                Me("DevAddr_Ser_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property DevAddr_Tcp_UsrSet() As Byte
            Get
                Return CType(Me("DevAddr_Tcp_UsrSet"),Byte)
            End Get
            Set
                Me("DevAddr_Tcp_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property DevAddr_Usb_UsrSet() As Byte
            Get
                Return CType(Me("DevAddr_Usb_UsrSet"),Byte)
            End Get
            Set
                Me("DevAddr_Usb_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1500")>  _
        Public Property ScanInterval_Ser_UsrSet() As Integer
            Get
                Return CType(Me("ScanInterval_Ser_UsrSet"),Integer)
            End Get
            Set
                Me("ScanInterval_Ser_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1500")>  _
        Public Property ScanInterval_Tcp_UsrSet() As Integer
            Get
                Return CType(Me("ScanInterval_Tcp_UsrSet"),Integer)
            End Get
            Set
                Me("ScanInterval_Tcp_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1500")>  _
        Public Property ScanInterval_Usb_UsrSet() As Integer
            Get
                Return CType(Me("ScanInterval_Usb_UsrSet"),Integer)
            End Get
            Set
                Me("ScanInterval_Usb_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public Property TimeOut_Ser_UsrSet() As Integer
            Get
                Return CType(Me("TimeOut_Ser_UsrSet"),Integer)
            End Get
            Set
                Me("TimeOut_Ser_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public Property TimeOut_Tcp_UsrSet() As Integer
            Get
                Return CType(Me("TimeOut_Tcp_UsrSet"),Integer)
            End Get
            Set
                Me("TimeOut_Tcp_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public Property TimeOut_Usb_UsrSet() As Integer
            Get
                Return CType(Me("TimeOut_Usb_UsrSet"),Integer)
            End Get
            Set
                Me("TimeOut_Usb_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property NumOfRpt_Ser_UsrSet() As Short
            Get
                Return CType(Me("NumOfRpt_Ser_UsrSet"),Short)
            End Get
            Set
                Me("NumOfRpt_Ser_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property NumOfRpt_Tcp_UsrSet() As Short
            Get
                Return CType(Me("NumOfRpt_Tcp_UsrSet"),Short)
            End Get
            Set
                Me("NumOfRpt_Tcp_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property NumOfRpt_Usb_UsrSet() As Short
            Get
                Return CType(Me("NumOfRpt_Usb_UsrSet"),Short)
            End Get
            Set
                Me("NumOfRpt_Usb_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")>  _
        Public Property MbIpAddr_UsrSet() As String
            Get
                Return CType(Me("MbIpAddr_UsrSet"),String)
            End Get
            Set
                Me("MbIpAddr_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("502")>  _
        Public Property MbIpPort_UsrSet() As UShort
            Get
                Return CType(Me("MbIpPort_UsrSet"),UShort)
            End Get
            Set
                Me("MbIpPort_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public Property MbIpNtwrkDly_UsrSet() As Integer
            Get
                Return CType(Me("MbIpNtwrkDly_UsrSet"),Integer)
            End Get
            Set
                Me("MbIpNtwrkDly_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("25")>  _
        Public Property MBUsbPcktDly_UsrSet() As Integer
            Get
                Return CType(Me("MBUsbPcktDly_UsrSet"),Integer)
            End Get
            Set
                Me("MBUsbPcktDly_UsrSet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")>  _
        Public Property Scada_Ip() As String
            Get
                Return CType(Me("Scada_Ip"),String)
            End Get
            Set
                Me("Scada_Ip") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1500")>  _
        Public Property Scada_TimeOut() As Integer
            Get
                Return CType(Me("Scada_TimeOut"),Integer)
            End Get
            Set
                Me("Scada_TimeOut") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1500")>  _
        Public Property Scada_Scan() As Integer
            Get
                Return CType(Me("Scada_Scan"),Integer)
            End Get
            Set
                Me("Scada_Scan") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Cance_Scada() As Boolean
            Get
                Return CType(Me("Cance_Scada"),Boolean)
            End Get
            Set
                Me("Cance_Scada") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")>  _
        Public Property ConMngr_TCP_IPAddr() As String
            Get
                Return CType(Me("ConMngr_TCP_IPAddr"),String)
            End Get
            Set
                Me("ConMngr_TCP_IPAddr") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("502")>  _
        Public Property ConMngr_TCP_Port() As Decimal
            Get
                Return CType(Me("ConMngr_TCP_Port"),Decimal)
            End Get
            Set
                Me("ConMngr_TCP_Port") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property ConMngr_USB_DevAddr() As Decimal
            Get
                Return CType(Me("ConMngr_USB_DevAddr"),Decimal)
            End Get
            Set
                Me("ConMngr_USB_DevAddr") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1500")>  _
        Public Property ConMngr_USB_ScanInterval() As Decimal
            Get
                Return CType(Me("ConMngr_USB_ScanInterval"),Decimal)
            End Get
            Set
                Me("ConMngr_USB_ScanInterval") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public Property ConMngr_Serial_Timeout() As Decimal
            Get
                Return CType(Me("ConMngr_Serial_Timeout"),Decimal)
            End Get
            Set
                Me("ConMngr_Serial_Timeout") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property ConMngr_Serial_Repeats() As Decimal
            Get
                Return CType(Me("ConMngr_Serial_Repeats"),Decimal)
            End Get
            Set
                Me("ConMngr_Serial_Repeats") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")>  _
        Public Property InternetCheckHost() As String
            Get
                Return CType(Me("InternetCheckHost"),String)
            End Get
            Set
                Me("InternetCheckHost") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ftp://127.0.0.1:2123")>  _
        Public Property UpgradeServer() As String
            Get
                Return CType(Me("UpgradeServer"),String)
            End Get
            Set
                Me("UpgradeServer") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
