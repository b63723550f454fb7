Imports D9001D
Imports Xunit

' The plain view of the windows with no designer layout: X11 places no control further
' than 32767 pixels into the panel that scrolls it, so every control stays within that range.
<Collection("Program")>
Public Class PlainLayoutTests

    <Fact>
    Public Sub EveryControl_LiesWithinTheRangeX11Places_InItsScrollingPanel()
        Assert.True(InitializeProgram())
        For Each name As String In {"MainFrmm", "MainFrm_D100", "MainFrm_D101", "MainFrm_D102", "MainFrm_D200", "MainFrm_D200MK2", "MainFrm_D300",
                                    "MainFrm_D300MK2", "MainFrm_D470", "MainFrm_D500", "MainFrm_D500LiteMK2", "MainFrm_D500MK2", "MainFrm_D501",
                                    "MainFrm_D510", "MainFrm_D545", "MainFrm_D700MK2", "MainFrm_D710", "MainFrm_GB500", "frmGlobalMain_DPR400"}
            Using frm As Form = CType(Activator.CreateInstance(GetType(MainFrm_D500).Assembly.GetType("D9001D." & name)), Form)
                For Each ctl As Control In NestedControls(frm)
                    ' Its place within the content of the nearest panel that scrolls, whatever the panel shows now.
                    Dim place As New Rectangle(ctl.Location, ctl.Size)
                    Dim parent As Control = ctl.Parent
                    While parent IsNot Nothing AndAlso Not (TypeOf parent Is ScrollableControl AndAlso CType(parent, ScrollableControl).AutoScroll)
                        place.Offset(parent.Location)
                        parent = parent.Parent
                    End While
                    If parent IsNot Nothing Then place.Offset(-CType(parent, ScrollableControl).AutoScrollPosition.X, -CType(parent, ScrollableControl).AutoScrollPosition.Y)
                    Assert.True(place.Bottom < Short.MaxValue AndAlso place.Right < Short.MaxValue, name & "." & ctl.Name & " lies at " & place.ToString())
                Next
            End Using
        Next
    End Sub

    ''' <summary>
    ''' The last control each window's ChangeComponentLanguage names, and the key of its text.
    ''' </summary>
    Private ReadOnly LastTexts As New Dictionary(Of String, String()) From {
        {"MainFrmm", {"Lbl_VoltPulseDelay", "VoltPlsDelay"}}, {"MainFrm_D100", {"Lbl_Cnfg_MsgNum4", "No#4"}}, {"MainFrm_D101", {"Lbl_Cnfg_WifiPass", "Wifi Password"}},
        {"MainFrm_D102", {"Lbl_Cnfg_WifiPass", "Wifi Password"}}, {"MainFrm_D200", {"Lbl_Cnfg_MsgNum4", "No#4"}}, {"MainFrm_D200MK2", {"Lbl_Cnfg_WifiPass", "Wifi Password"}},
        {"MainFrm_D300", {"GrpBx_Cnfg_Comm_RS232", "RS232"}}, {"MainFrm_D300MK2", {"Lbl_Cnfg_WifiPass", "Wifi Password"}}, {"MainFrm_D470", {"ChckBx_Cnfg_MdbMstrAct", "ModbusMasterActive"}},
        {"MainFrm_D500", {"Label14", "Degree"}}, {"MainFrm_D500LiteMK2", {"Lbl_Cnfg_WifiPass", "Wifi Password"}}, {"MainFrm_D500MK2", {"TbPg_DcGensCnfgAlrm", "Alarms"}},
        {"MainFrm_D501", {"ChckBx_Cnfg_MdbMstrAct", "ModbusMasterActive"}}, {"MainFrm_D510", {"Label14", "Degree"}}, {"MainFrm_D545", {"Lbl_VoltPulseDelay", "VoltPlsDelay"}},
        {"MainFrm_D700MK2", {"Lbl_VoltPulseDelay", "VoltPlsDelay"}}, {"MainFrm_D710", {"Lbl_VoltPulseDelay", "VoltPlsDelay"}}, {"MainFrm_GB500", {"Lbl_Cnfg_WifiPass", "Wifi Password"}}}

    <Fact>
    Public Sub EveryWindowsLanguageRoutine_RunsToItsEnd()
        Assert.True(InitializeProgram())
        For Each last As KeyValuePair(Of String, String()) In LastTexts
            Using frm As Form = CType(Activator.CreateInstance(GetType(MainFrm_D500).Assembly.GetType("D9001D." & last.Key)), Form)
                ' Its catch shows what stopped it in a message box.
                Dim said As List(Of String) = MessagesDuring(Sub() frm.GetType().GetMethod("ChangeComponentLanguage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, Nothing))
                Assert.True(said.Count = 0, last.Key & ": " & String.Join(" ", said))
                Assert.Equal(MainControlModule.languageDict(last.Value(1)), Find(Of Control)(frm, last.Value(0)).Text)
            End Using
        Next
    End Sub

End Class
