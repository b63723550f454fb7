Imports System.IO
Imports D9001D
Imports Xunit

' The dialogs of the device window MainFrm_D500 (issues 5 and 6), each opened from the window's
' own menu or button against the device stand-in, answered as a user would, and checked by what
' the window reads back from it.
<Collection("Program")>
Public Class WindowD500DialogTests

    ''' <summary>Runs a job on the window that the connection window opens for a fresh stand-in.</summary>
    Private Shared Sub OnWindow(ByVal job As Action(Of MainFrm_D500))
        Assert.True(InitializeProgram())
        Dim port As Integer
        Dim device As Process = StartDevice(54528, port)
        Try
            Dim conn As New frmMainConnection
            conn.Show()
            Find(Of RadioButton)(conn, "RdBtn_Network").Checked = True
            Find(Of NumericUpDown)(conn, "NumUpDwn_MBPort").Value = port
            MessagesDuring(Sub()
                               Find(Of Button)(conn, "Btn_Connect").PerformClick()
                               WaitUntil(Function() Application.OpenForms.OfType(Of MainFrm_D500).Any())
                           End Sub)
            job(Application.OpenForms.OfType(Of MainFrm_D500).First())
        Finally
            For Each w As MainFrm_D500 In Application.OpenForms.OfType(Of MainFrm_D500)()
                w.PollingTimer.Stop()
            Next
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                f.Close()
            Next
            device.Kill()
        End Try
    End Sub

    ''' <summary>Lets the program run until the condition holds, a minute at the most.</summary>
    Private Shared Sub WaitUntil(ByVal condition As Func(Of Boolean))
        Dim until As Date = Date.Now.AddSeconds(60)
        While Not condition() AndAlso Date.Now < until
            Pump(100)
        End While
    End Sub

    ''' <summary>
    ''' Runs a job that shows a dialog of type T modally; once the dialog is on the screen, the
    ''' user's part is played on it (once).
    ''' </summary>
    Private Shared Sub WhenShown(Of T As Form)(ByVal job As Action, ByVal user As Action(Of T))
        Dim look As New Timer With {.Interval = 200}
        AddHandler look.Tick, Sub()
                                  Dim dlg As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                  If dlg IsNot Nothing Then
                                      look.Stop()
                                      user(dlg)
                                  End If
                              End Sub
        look.Start()
        Try
            job()
        Finally
            look.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub Password_AWrongOneIsRefusedByTheModeMenuAndTheConfigurationTab()
        Dim setting As Boolean = Global.My.Settings.UsrSt_PassEnb
        Global.My.Settings.UsrSt_PassEnb = True   ' protection on, as the user left it
        Try
            OnWindow(Sub(frm)
                         Answering("not-the-password", Sub() frm.DisableTlStrpMnItm.PerformClick())
                         Assert.False(frm.DisableTlStrpMnItm.Checked)
                         Assert.True(Global.My.Settings.UsrSt_PassEnb)
                         Answering("not-the-password", Sub() frm.TbCntrl1_Main.SelectedTab = frm.TbPg_ConfigMain)
                         Assert.NotSame(frm.TbPg_ConfigMain, frm.TbCntrl1_Main.SelectedTab)
                         Assert.False(frm.CnfgModeEnable)
                     End Sub)
        Finally
            Global.My.Settings.UsrSt_PassEnb = setting
        End Try
    End Sub

End Class
