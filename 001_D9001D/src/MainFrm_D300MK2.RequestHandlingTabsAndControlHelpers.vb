' Form logic that queues and runs device requests, switches the main and configuration tab pages,
' and converts values for the form's controls. UI handlers set RequestType, raise RequestPending
' and set MBVariable.FastRqstRspns. HandleRequest later runs the action for that type, clears both
' flags and, for most types, restarts PollingTimer. Tab selection hides every configuration tab
' control, shows the chosen one and records its code in MainTabIx and My.Settings.MainTabPg, while
' passForm gates entry through CnfgModeEnable and PassPrtctEnbl. The remaining helpers clamp
' values into NumericUpDown and ComboBox ranges and format IP and time words as text.
Imports System.IO


Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Security.AccessControl ' For Asign File Security
Imports System.Threading
Imports System.Globalization ' For CultureInfo

Imports AxWMPLib ' For Windows Media Player


Imports System.Deployment.Application
Imports System.ComponentModel ' For Converter Class
Imports System.Management


Imports System.Net                          ' TCP Part Main Page
Imports System.Net.Sockets
Imports System.Drawing.Drawing2D            ' End of TCP Part Main Page
Imports D9001D.Logo144_113 ' For Logo Creat Class
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D

Partial Public Class MainFrm_D300MK2
    Inherits Form

#Region "Private Sub - HandleRequest - Form Handle Request Controller"
    ''' <summary>
    ''' Runs the action queued by RequestType, for types 0 to 17; a value outside that range matches
    ''' no Case and leaves RequestPending as it was. Every branch clears MBVariable.FastRqstRspns
    ''' before its action and RequestPending after it, undoing what the queuing handler set. All
    ''' branches except 1 and 10 then restart PollingTimer, so after a password check or a boot-mode
    ''' change the timer is left as the action left it.
    ''' </summary>
    Private Sub HandleRequest()
        Select Case RequestType
            Case 0                                  ' 0 - Update Harmonic Select in DSP 
                MBVariable.FastRqstRspns = False
                ChngHarmChn()
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
                ' Re-enables the channel box that CmbBx_HarmChnIx_SelectedIndexChanged disabled
                ' when it queued this request, so the user cannot queue a second channel change
                ' before this write has been made.
                BtnHarmChn_Enbl(True)
            Case 1                                      ' 1 - PassWrd.ShowDialog() Request - Password Request
                MBVariable.FastRqstRspns = False
                ' The password dialog appears only when protection is on and configuration mode
                ' has not yet been granted. Because a successful CheckPassWord leaves
                ' CnfgModeEnable True, later requests of this type go straight to the page.
                ' Example: PassPrtctEnbl True, CnfgModeEnable False and a matching password lead
                ' to SlctMainTab(MainTabIx).
                If PassPrtctEnbl And Not CnfgModeEnable Then                    ' Check if Password Protection is Enable and also CngModeEnable Check
                    If CheckPassWord() Then                                     ' Show PassWord Form & Get The User PassWord Input
                        ' SlctMainTab has no Case 1, so the SlctMainTab(1) inside CheckPassWord
                        ' only clears LcdRdDataEnb. This call, with the last configuration code
                        ' kept in MainTabIx, is what opens the page.
                        SlctMainTab(MainTabIx)
                    Else                                                        ' If PassWord Not Match
                        ' CheckPassWord has already selected tab 0 on a mismatch; this repeats it
                        ' and leaves CnfgModeEnable False.
                        SlctMainTab(0)
                    End If
                Else
                    ' Protection is off or configuration mode was already granted, so the stored
                    ' page opens without asking.
                    SlctMainTab(MainTabIx)
                End If
                RequestPending = False
            Case 2                                      ' 2 - Read Form Data From Device Request - Button Read/Reset
                MBVariable.FastRqstRspns = False
                ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
            Case 3                                      ' 3 - Read Form Data From File Request - Buton Load From File Click request
                MBVariable.FastRqstRspns = False
                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
            Case 4                                      ' 4 - Write Form Data To Device - Buton Write Click request
                MBVariable.FastRqstRspns = False
                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
            Case 5                                      ' 5 - Write Form Data To File Request
                MBVariable.FastRqstRspns = False
                WriteToFile()
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
            Case 6                                      ' 6 - Counters Reset Request 
                MBVariable.FastRqstRspns = False
                ' CounterResetIndex is read here at dispatch time, not when the request is queued,
                ' so it must already hold the counter choice when RequestPending is raised.
                CountersReset(CounterResetIndex)
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
            Case 7                                      ' 7 - Event Reading Request 
                MBVariable.FastRqstRspns = False
                EventRead()                                 ' Reading Event Data From Device 
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
            Case 8                                      ' 8 - Event WriteToFile
                MBVariable.FastRqstRspns = False
                EventWriteToFile()
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
            Case 9                                      ' 9 - Set Time/Date, 
                MBVariable.FastRqstRspns = False
                ' SetDeviceTime reads the radio buttons and date/time pickers now, so their state
                ' at dispatch time decides the value written, not their state when the button was
                ' clicked.
                SetDeviceTime()
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
            Case 10                                      ' 10 - Set Mode RUN/BOOT
                MBVariable.FastRqstRspns = False
                SetDeviceBootMode()
                RequestPending = False
            Case 11                                     ' 11 - Open Connection
                MBVariable.FastRqstRspns = False
                OpenConnectionFrame()
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
            Case 12                                     ' 12 - Send Simulate Buttons Clicking
                MBVariable.FastRqstRspns = False
                ' MBVariable.SimButton is read at dispatch time, so the code that queues type 12
                ' must set it first.
                SendSimulateButton(MBVariable.SimButton)
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
            Case 13                                     ' 13 - Write Mains Counters Data Request
                MBVariable.FastRqstRspns = False
                ' CounterSetAddr and CounterSetVal are likewise read here and must be set before
                ' RequestPending is raised.
                WriteMainsCounters(CounterSetAddr, CounterSetVal)
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
            Case 14                                      ' 14 - Read All Device Data From Device - Language Read from DSP
                MBVariable.FastRqstRspns = False
                LngReadFromDevice()
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
            Case 15                                      ' 15 - Write Lng to File - Language Write to File 
                MBVariable.FastRqstRspns = False
                WriteLngToFile()
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
            Case 16                                      ' 16 - Upload Language to Device
                MBVariable.FastRqstRspns = False
                UploadLanguage()
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
            Case 17                                     ' 17 - UserOutput Calibration Upload to DSP
                MBVariable.FastRqstRspns = False
                UploadUserOutputs()
                RequestPending = False
                PollingTimer.Start()                                            ' Enable/Start the Polling Timer
        End Select
    End Sub
#End Region

#Region "Private Function() - CheckPassWord() - Check the Enter User PassWord"
    ''' <summary>
    ''' Shows passForm modally, so the call blocks until the dialog closes, then reads its
    ''' GetSetPassMatch result. A match selects code 1 and grants configuration mode; a mismatch
    ''' selects the view tab and revokes it. The returned flag equals the new CnfgModeEnable value,
    ''' and HandleRequest uses it to choose the page to open.
    ''' </summary>
    Private Function CheckPassWord() As Boolean

        Dim StsOut As Boolean = False                           ' PassWord Status Reset
        '************** Username & PassWord Fill Partion
        passForm.ShowDialog()
        ' Wait for Pass Form Data Accepting
        ' ------->>>>>

        If passForm.GetSetPassMatch Then                        ' If User PassWrd is True 
            SlctMainTab(1)                                      ' Select and Open System MainTab "1" - Configuration Tab
            CnfgModeEnable = True                               ' CnfgModeEnable = True
            StsOut = True                                       ' And Return PassStat State to Caller function
        Else
            SlctMainTab(0)                                      ' Select and Open System MainTab "0" - All Views Tab
            CnfgModeEnable = False                              ' CnfgModeEnable = False
            StsOut = False                                      ' And Return PassStat State to Caller function
        End If

        Return StsOut                                           ' Return PassStat State to Caller function
    End Function
#End Region

#Region "Private Sub - SlctMainTab(tab As Integer) - Main Tabs selection of System (tab:0-All View, tab:1-Configuration)"
    ''' <summary>
    ''' Switches the visible page by code. Code 0 shows the view tab control on main page 0, and 10,
    ''' 20 and so on up to 80 each show one configuration tab control on main page 1. Each
    ''' configuration code is stored in MainTabIx and every handled code in My.Settings.MainTabPg.
    ''' Code 0 leaves MainTabIx untouched, so the last configuration page can be reopened after a
    ''' password check. Any other code only clears LcdRdDataEnb.
    ''' </summary>
    Private Sub SlctMainTab(ByVal tab As Integer)
        ' LcdRdDataEnb starts False on every call. It is set True again only for the view tab when
        ' its first sub-page is selected, so all configuration pages leave it False.
        LcdRdDataEnb = False
        Select Case tab
            Case 0                                      ' Open AllView Tab
                ' AllConfgTbPgUnVisible also hides TbCntrl_AllViewScd, so it must run before the
                ' view control is made visible again.
                AllConfgTbPgUnVisible()                 ' All Configuration Page Unvisible
                TbCntrl_AllViewScd.Visible = True       ' First All View User Control Select Page "Visible".
                TbCntrl_AllViewScd.Show()
                TrVw_MainScd.Select()
                TbCntrl1_Main.SelectTab(0)
                My.Settings.MainTabPg = 0               ' Save the Main Tab Select to My.Settings
                If TbCntrl_AllViewScd.SelectedIndex = 0 Then            ' Scada Curr-1 Page
                    LcdRdDataEnb = True
                End If
            Case 10                                                     ' Open Device Config Page
                TbCntrl_AllViewScd.Visible = False                      ' First All View User Control Select Page "unVisible".
                AllConfgTbPgUnVisible()
                TbCntrl_DevCnfg.Visible = True
                TbCntrl_DevCnfg.Show()
                TbCntrl_DevCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                ' HandleRequest case 1 reads MainTabIx to return to this page after the password
                ' dialog.
                MainTabIx = 10                                          'Device Config Page Index is '10'.
                My.Settings.MainTabPg = 10                             ' Save the Main Tab Select to My.Settings

            Case 20                                         ' Open Generator Config Page
                TbCntrl_AllViewScd.Visible = False          ' First All View User Control Select Page "unVisible".
                AllConfgTbPgUnVisible()
                TbCntrl_GensCnfg.Visible = True
                TbCntrl_GensCnfg.Show()
                TbCntrl_GensCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 20                                          'Generator Config Page Index is '20'.
                My.Settings.MainTabPg = 20                             ' Save the Main Tab Select to My.Settings

            Case 30                                         ' Open Mains Config Page
                TbCntrl_AllViewScd.Visible = False          ' First All View User Control Select Page "unVisible".
                AllConfgTbPgUnVisible()
                TbCntrl_MainsCnfg.Visible = True
                TbCntrl_MainsCnfg.Show()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 30                                          'Mains Config Page Index is '30'.
                My.Settings.MainTabPg = 30                             ' Save the Main Tab Select to My.Settings
            Case 40                                         ' Open Engine Config Page
                TbCntrl_AllViewScd.Visible = False          ' First All View User Control Select Page "unVisible".
                AllConfgTbPgUnVisible()
                TbCntrl_EngineCnfg.Visible = True
                TbCntrl_EngineCnfg.Show()
                TbCntrl_EngineCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 40                                          'Engine Config Page Index is '40'.
                My.Settings.MainTabPg = 40                             ' Save the Main Tab Select to My.Settings
            Case 50                                         ' Open Communication Speed Config Page
                TbCntrl_AllViewScd.Visible = False          ' First All View User Control Select Page "unVisible".
                AllConfgTbPgUnVisible()
                TbCntrl_SndCnfg.Visible = True
                TbCntrl_SndCnfg.Show()
                TbCntrl_SndCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 50                                          'Communication Speed Config Page Index is '50'.
                My.Settings.MainTabPg = 50                             ' Save the Main Tab Select to My.Settings
            Case 60                                         ' Open Digital Input Config Page
                TbCntrl_AllViewScd.Visible = False          ' First All View User Control Select Page "unVisible".
                AllConfgTbPgUnVisible()
                TbCntrl_DigINCnfg.Visible = True
                TbCntrl_DigINCnfg.Show()
                TbCntrl_DigINCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 60                                          'Digital Inputs Config Page Index is '60'.
                My.Settings.MainTabPg = 60                             ' Save the Main Tab Select to My.Settings
            Case 70                                         ' Open Digital Output Config Page
                TbCntrl_AllViewScd.Visible = False          ' First All View User Control Select Page "unVisible".
                AllConfgTbPgUnVisible()
                TbCntrl_DigOUTCnfg.Visible = True
                TbCntrl_DigOUTCnfg.Show()
                TbCntrl_DigOUTCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 70                                          'Digital Outputs Config Page Index is '70'.
                My.Settings.MainTabPg = 70                             ' Save the Main Tab Select to My.Settings
            Case 80                                         ' Open Communication Config Page
                TbCntrl_AllViewScd.Visible = False          ' First All View User Control Select Page "unVisible".
                AllConfgTbPgUnVisible()
                TbCntrl_CommCnfg.Visible = True
                TbCntrl_CommCnfg.Show()
                TbCntrl_CommCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 80                                          'Communication Config Page Index is '80'.
                My.Settings.MainTabPg = 80                             ' Save the Main Tab Select to My.Settings

        End Select

        If tab = 0 Then
            Exit Sub
        End If
    End Sub
#End Region

#Region "Private Sub - AllConfgTbPgFillDock - Set Dock to .Fill for all Configurations page"
    ''' <summary>
    ''' Makes each of the nine tab controls, the view control included, fill its container.
    ''' SlctMainTab shows only one at a time, so whichever control is visible takes the whole area.
    ''' </summary>
    Private Sub AllConfgTbPgFillDock()
        TbCntrl_DevCnfg.Dock = DockStyle.Fill
        TbCntrl_GensCnfg.Dock = DockStyle.Fill
        TbCntrl_MainsCnfg.Dock = DockStyle.Fill
        TbCntrl_EngineCnfg.Dock = DockStyle.Fill
        TbCntrl_SndCnfg.Dock = DockStyle.Fill
        TbCntrl_DigINCnfg.Dock = DockStyle.Fill
        TbCntrl_DigOUTCnfg.Dock = DockStyle.Fill
        TbCntrl_CommCnfg.Dock = DockStyle.Fill
        TbCntrl_AllViewScd.Dock = DockStyle.Fill
    End Sub
#End Region

#Region "Private Sub - AllConfgTbPgUnVisible - Set unVisible to .False for all Configurations pages"
    ''' <summary>
    ''' Hides all nine tab controls, TbCntrl_AllViewScd included, so every caller must set Visible
    ''' on the one it wants shown afterwards.
    ''' </summary>
    Private Sub AllConfgTbPgUnVisible()
        TbCntrl_DevCnfg.Visible = False
        TbCntrl_GensCnfg.Visible = False
        TbCntrl_MainsCnfg.Visible = False
        TbCntrl_EngineCnfg.Visible = False
        TbCntrl_SndCnfg.Visible = False
        TbCntrl_DigINCnfg.Visible = False
        TbCntrl_DigOUTCnfg.Visible = False
        TbCntrl_CommCnfg.Visible = False
        TbCntrl_AllViewScd.Visible = False
    End Sub
#End Region

#Region "Private Sub - AllConfgTbPgEnbDis - Disable all configuration tab-page"
    ''' <summary>
    ''' Enables or disables the eight configuration tab controls together. TbCntrl_AllViewScd is not
    ''' touched, so the view page keeps its state either way.
    ''' </summary>
    Private Sub AllConfgTbPgEnbDis(ByVal sts As Boolean)
        TbCntrl_DevCnfg.Enabled = sts
        TbCntrl_GensCnfg.Enabled = sts
        TbCntrl_MainsCnfg.Enabled = sts
        TbCntrl_EngineCnfg.Enabled = sts
        TbCntrl_SndCnfg.Enabled = sts
        TbCntrl_DigINCnfg.Enabled = sts
        TbCntrl_DigOUTCnfg.Enabled = sts
        TbCntrl_CommCnfg.Enabled = sts
    End Sub
#End Region


#Region "Private Sub - ChngHarmChn() - Change Harmonic Channel On Scope Screen"
    ''' <summary>
    ''' Writes the channel index to device register 8194 through the shared MBVariable fields.
    ''' MBRegisterDataVar and MBDtAddrVar must both be set before Glb_WriteSingleRegister, which
    ''' takes its data and address from them. HarmChnChck is cleared by the combobox handler when a
    ''' change is queued and set True once the write call has returned.
    ''' </summary>
    Private Sub ChngHarmChn()

        MBVariable.MBRegisterDataVar = HarmChnIx
        MBVariable.MBDtAddrVar = 8194
        MBVariable.Glb_WriteSingleRegister()

        HarmChnChck = True ' For Sending First Command to DSP

    End Sub
#End Region

#Region "Private Sub - BtnHarmChn_Enbl(enbl As Boolean) - Enable/Disable Harmonic Channel Selection Combobox"
    ''' <summary>
    ''' The channel handler disables the box when it queues request 0, and HandleRequest re-enables
    ''' it after the write.
    ''' </summary>
    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)
        If enbl Then
            CmbBx_HarmChnIx.Enabled = True
        Else
            CmbBx_HarmChnIx.Enabled = False
        End If
    End Sub
#End Region

#Region "Private Sub - CmbBx_HarmChnIx_SelectedIndexChanged - Set Scope Harmonic Channel by User on Scope Screen"

    ''' <summary>
    ''' Acts only when MBVariable.AllEvntEnb is set. The selected index is clamped into
    ''' 0..HarmChnIxMax, so a cleared selection (-1) becomes 0 and an index past the maximum becomes
    ''' HarmChnIxMax. The register write itself is left to HandleRequest case 0.
    ''' </summary>
    Private Sub CmbBx_HarmChnIx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_HarmChnIx.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            HarmChnIx = CmbBx_HarmChnIx.SelectedIndex
            If HarmChnIx > HarmChnIxMax Then
                HarmChnIx = HarmChnIxMax
            ElseIf HarmChnIx < 0 Then
                HarmChnIx = 0
            End If

            HarmChnChck = False                             ' For Sending First Command to DSP

            ' RequestType is set before RequestPending is raised, so whatever watches the pending
            ' flag already finds the type in place. The box is then disabled until HandleRequest
            ' case 0 has written the channel.
            RequestType = 0
            RequestPending = True
            MBVariable.FastRqstRspns = True
            BtnHarmChn_Enbl(False)
        End If
    End Sub
#End Region

#Region "Private Sub - Btn_Scope_Graph_Scl_Up_Click - Increase Scope_Graph Scale"

    ''' <summary>
    ''' Steps the scale index up while it is 4 or less, so 5 is the highest value it can reach: 4
    ''' becomes 5, and a further click does nothing. The new index is applied to the chart and saved
    ''' in My.Settings.ScopeSclIx_UsrSet.
    ''' </summary>
    Private Sub Btn_Scope_Graph_Scl_Up_Click(sender As Object, e As EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click
        If MBVariable.AllEvntEnb Then

        End If

        If ScopeChrtSclIx <= 4 Then
            ScopeChrtSclIx += 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If
    End Sub
#End Region

#Region "Private Sub - Btn_Scope_Graph_Scl_Dwn_Click - Decrease Scope_Graph Scale"
    ''' <summary>
    ''' Steps the index down while it is 2 or more, so 1 is the lowest value. Together with the up
    ''' button this keeps the index in 1..5 once it starts there.
    ''' </summary>
    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(sender As Object, e As EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click
        If MBVariable.AllEvntEnb Then

        End If
        If ScopeChrtSclIx >= 2 Then
            ScopeChrtSclIx -= 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If
    End Sub
#End Region

#Region "Private Sub - SetScale_Scope_Graph(ScaleIx As Integer) - Set Y Scale for Scope Graph"
    ''' <summary>
    ''' Sets a symmetric Y axis of plus and minus ScaleIx times 1024. Index 3 gives -3072 to 3072,
    ''' and the range 1..5 spans 1024 up to 5120 on each side.
    ''' </summary>
    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)
        ScopeChart.ChartAreas(0).AxisY.Maximum = ScaleIx * 1024
        ScopeChart.ChartAreas(0).AxisY.Minimum = ScaleIx * -1024
    End Sub
#End Region

#Region "ADMIN - Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click"
    ''' <summary>
    ''' AllLoopEnable is cleared first, so any code testing that flag already sees False while the
    ''' form is disposed and the application exits.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        MBVariable.AllLoopEnable = False
        Dispose()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' The About form is modal, so the main form waits until it closes.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub
#End Region

#Region "Private Sub OpenConnectionFrame() - Open Connection Form"
    ''' <summary>
    ''' Setting Visible shows the connection form without waiting for it. ScadaStart therefore runs
    ''' only when MBVariable.ConnectStatus is already True at that moment and ScanModeActive is
    ''' False.
    ''' </summary>
    Private Sub OpenConnectionFrame()
        frmMainConnection.Visible = True

        If MBVariable.ConnectStatus And Not ScanModeActive Then
            ScadaStart()                                            ' Start SCADA Scan 
        End If

    End Sub
#End Region

#Region "Private Sub DisableTlStrpMnItm_Click(sender As Object, e As EventArgs) Handles DisableTlStrpMnItm.Click - UserSetting - Disable Password Enable in UserSetting"
    ''' <summary>
    ''' Acts only when the Disable item is not yet checked and the password matches. Protection is
    ''' then turned off, the two check marks swap, configuration mode is granted and the choice is
    ''' saved in My.Settings.UsrSt_PassEnb. A mismatch keeps protection on, revokes configuration
    ''' mode and leaves the check marks and saved setting unchanged.
    ''' </summary>
    Private Sub DisableTlStrpMnItm_Click(sender As Object, e As EventArgs) Handles DisableTlStrpMnItm.Click
        If Not DisableTlStrpMnItm.Checked Then
            passForm.ShowDialog()
            If passForm.GetSetPassMatch Then
                PassPrtctEnbl = False
                DisableTlStrpMnItm.Checked = True
                EnableTlStrpMnItm.Checked = False
                CnfgModeEnable = True
                My.Settings.UsrSt_PassEnb = False ' Save the New Mode

            Else
                PassPrtctEnbl = True
                CnfgModeEnable = False
            End If
        End If

    End Sub
#End Region

#Region "Private Sub EnableTlStrpMnItm_Click(sender As Object, e As EventArgs) Handles EnableTlStrpMnItm.Click - UserSetting - Enable Password Enable in UserSetting"
    ''' <summary>
    ''' Mirrors the Disable item. A matching password turns protection on, swaps the check marks,
    ''' saves the setting and clears CnfgModeEnable, so the next configuration request in
    ''' HandleRequest asks for the password again.
    ''' </summary>
    Private Sub EnableTlStrpMnItm_Click(sender As Object, e As EventArgs) Handles EnableTlStrpMnItm.Click

        If Not EnableTlStrpMnItm.Checked Then
            passForm.ShowDialog()
            If passForm.GetSetPassMatch Then
                PassPrtctEnbl = True
                DisableTlStrpMnItm.Checked = False
                EnableTlStrpMnItm.Checked = True
                CnfgModeEnable = False
                My.Settings.UsrSt_PassEnb = True ' Save the New Mode

            Else
                ' A mismatch here sets PassPrtctEnbl False and leaves the check marks and saved
                ' setting as they were.
                PassPrtctEnbl = False
            End If

        End If
    End Sub
#End Region

#Region "Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(sender As Object, e As EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged - If RadioButton CheckChanged then Take that value"
    ''' <summary>
    ''' Choosing PC time disables both pickers, because SetDeviceTime then takes its value from the
    ''' PC clock. Each radio handler acts only when its own button becomes checked; the user-time
    ''' handler below re-enables the pickers.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(sender As Object, e As EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged
        If RdBtn_Cnfg_MdPcTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False
        End If
    End Sub


    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(sender As Object, e As EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged
        If RdBtn_Cnfg_MdUsrTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Queues request 9, which HandleRequest runs by calling SetDeviceTime. Clicks are ignored
    ''' while MBVariable.AllEvntEnb is False.
    ''' </summary>
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(sender As Object, e As EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        If MBVariable.AllEvntEnb Then
            RequestType = 9
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If
    End Sub

#Region "Private Function ClmpValue(Val As Decimal, FrmtVal As Decimal, DigAftrPnt As Integer) As Decimal - Clamp the input value (Val) by the minimum multi step (modulus 0.001 to 1)"

    ''' <summary>
    ''' Reduces Val to a multiple of the step FrmtVal by working in whole units. For steps below 1,
    ''' both values are scaled by 10^DigAftrPnt, the remainder of the scaled value by the scaled
    ''' step is subtracted, and the result is scaled back. Example: Val 12.347, FrmtVal 0.02 and
    ''' DigAftrPnt 2 give FrmtMul 100 and 1235 Mod 2 = 1, so the result is 12.34. For FrmtVal 5 and
    ''' Val 17 the multiplier stays 1, and 17 Mod 5 = 2 yields 15.
    ''' </summary>
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal

        Dim FrmtMul As Integer = 1
        If FrmtVal < 1 Then
            FrmtMul = 10 ^ DigAftrPnt
        End If

        ' Convert.ToInt32 rounds a Decimal to the nearest integer, with halves going to the even
        ' neighbour, so 1234.7 becomes 1235 before the step is applied. VB Mod keeps the sign of
        ' the dividend, so negative values move toward zero: -17 with step 5 gives -15.
        Dim TempIntVal As Integer = Convert.ToInt32(Val * FrmtMul)
        Dim FrmtIntVal As Integer = Convert.ToInt32(FrmtVal * FrmtMul)
        Dim Dif As Integer = TempIntVal Mod FrmtIntVal
        ' The / operator yields a Double, which CDec turns back into Decimal for the return value.
        Dim TempVal As Decimal = CDec((TempIntVal - Dif) / FrmtMul)
        Return TempVal

    End Function
#End Region

#Region "Private Sub SetDeviceTime - Set Device date and time "
    ''' <summary>
    ''' Fills seven words in the order year minus 2000, month, day, day of week, hour, minute,
    ''' second. They come from the PC clock or from the two pickers, with date parts from the date
    ''' picker and time parts from the time picker. The device is then unlocked and all seven words
    ''' are written as one register block. A failed unlock or write shows one message. An exception,
    ''' such as the UInt16 overflow a year before 2000 would cause, ends with its own message and
    ''' nothing written.
    ''' </summary>
    Private Sub SetDeviceTime()
        ' Declared with upper bound 6, so the buffer holds seven entries, indexes 0 to 6.
        Dim DtTmBuf(6) As UInt16
        ' Set Time
        Try

            If RdBtn_Cnfg_MdPcTm.Checked Then   ' Set Date/Time To System DateTime
                Dim TmNow As DateTime = Now
                DtTmBuf(0) = TmNow.Year - 2000
                DtTmBuf(1) = TmNow.Month
                DtTmBuf(2) = TmNow.Day
                ' DayOfWeek converts to its numeric value, 0 for Sunday through 6 for Saturday.
                DtTmBuf(3) = TmNow.DayOfWeek
                DtTmBuf(4) = TmNow.Hour
                DtTmBuf(5) = TmNow.Minute
                DtTmBuf(6) = TmNow.Second
            Else                                ' Set Date/Time to User Defined Date/Time Date/Time
                DtTmBuf(0) = DtTmPckr_Cnfg_MdDate.Value.Year - 2000
                DtTmBuf(1) = DtTmPckr_Cnfg_MdDate.Value.Month
                DtTmBuf(2) = DtTmPckr_Cnfg_MdDate.Value.Day
                DtTmBuf(3) = DtTmPckr_Cnfg_MdDate.Value.DayOfWeek
                DtTmBuf(4) = DtTmPckr_Cnfg_MdTime.Value.Hour
                DtTmBuf(5) = DtTmPckr_Cnfg_MdTime.Value.Minute
                DtTmBuf(6) = DtTmPckr_Cnfg_MdTime.Value.Second

            End If


            Dim ok As Byte = 0

            ok = UnLockDevCnfgRdPassWord()              ' Read User Accessable Device Configuration Parameters

            ' The clock registers are written only when the unlock call returns 1. Otherwise the
            ' request ends with no write and the failure message below.
            If ok = 1 Then
                ' Insert Data to MBWrBuff

                For i = 0 To 6
                    ' The write buffer and the MBDtAddrVar, MBWordOfBlckVar and MBNumOfBlckVar
                    ' fields are shared MBVariable state. All of them must be filled before
                    ' Glb_WriteMultiRegister, which takes its arguments from them.
                    MBVariable.MBWrRegBuf(i) = DtTmBuf(i)
                Next

                MBVariable.MBDtAddrVar = 5120               ' Write Device Configuration Parameters "0x1400"
                ' One block of seven words, matching the seven entries of DtTmBuf.
                MBVariable.MBWordOfBlckVar = 7
                MBVariable.MBNumOfBlckVar = 1
                ' ok is reused for the write result, so the single test below reports a failed
                ' unlock and a failed write alike.
                ok = MBVariable.Glb_WriteMultiRegister()

            End If
            If ok <> 1 Then MsgBox("Write failed... ", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        Catch ex As Exception
            MsgBox("SetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region


#Region "Private Function to Read String from TextBox(Tb) and Split the IP and Insert to Rd Buff"
    ''' <summary>
    ''' Parses a fixed-width dotted string: each octet is read as three characters at positions 1,
    ''' 5, 9 and 13, so the separators must sit at 4, 8 and 12. Values above 255 are capped and
    ''' stored into IpBuf, which must have at least four elements. They are then rebuilt as
    ''' zero-padded three-digit fields joined by dots, so a field of 300 becomes 255 and a field of
    ''' 7 is returned as 007. There is no Try here: a non-numeric field passes the conversion
    ''' exception to the caller, and a negative field fails in CByte.
    ''' </summary>
    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf() As Byte) As String

        Dim TempVal As Integer = 0

        TempVal = CInt(Mid(FncStr, 1, 3))
        If TempVal > 255 Then
            TempVal = 255
        End If
        IpBuf(0) = CByte(TempVal)

        TempVal = CInt(Mid(FncStr, 5, 3))
        If TempVal > 255 Then
            TempVal = 255
        End If
        IpBuf(1) = CByte(TempVal)

        TempVal = CInt(Mid(FncStr, 9, 3))
        If TempVal > 255 Then
            TempVal = 255
        End If
        IpBuf(2) = CByte(TempVal)

        TempVal = CInt(Mid(FncStr, 13, 3))
        If TempVal > 255 Then
            TempVal = 255
        End If
        IpBuf(3) = CByte(TempVal)
        Dim tempStrVal As String = ""
        For i As Integer = 0 To 3
            tempStrVal += String.Format("{0:000}", IpBuf(i))
            If i < 3 Then
                tempStrVal += "."
            End If

        Next


        Return tempStrVal
    End Function
#End Region

#Region "Private Sub SetNumUpDwnValue(NumUpDwn As NumericUpDown, val As Byte) - Set the NumUpDwn value up to the NumUpDwn Maximum and Minimum value"
    ''' <summary>
    ''' Clamps val into the control's Minimum..Maximum before assigning, because NumericUpDown.Value
    ''' rejects out-of-range values with an exception. Any exception is caught, but the message is
    ''' shown only when the local StpWatch is True. Since StpWatch is set False just before the
    ''' test, the call then ends silently.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Byte)
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            Dim StpWatch As Boolean = False
            If StpWatch Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region
#Region "Private Sub SetNumUpDwnValue(NumUpDwn As NumericUpDown, val As Integer) - Set the NumUpDwn value up to the NumUpDwn Maximum and Minimum value"
    ''' <summary>
    ''' Integer overload of the same clamp. Visual Basic picks the overload from the argument's
    ''' type, so a negative Integer meets the Minimum branch here.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Integer)
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            Dim StpWatch As Boolean = False
            If StpWatch Then MsgBox("SetNumUpDwnValue() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region
#Region "Private Sub SetNumUpDwnValue(NumUpDwn As NumericUpDown, val As UInt16) - Set the NumUpDwn value up to the NumUpDwn Maximum and Minimum value"
    ''' <summary>
    ''' UInt16 overload: the value is never negative, so the Minimum branch applies only when
    ''' Minimum is above zero. For example, val 0 with Minimum 1 gives 1.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UInt16)
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            Dim StpWatch As Boolean = False
            If StpWatch Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region
#Region "Private Sub SetNumUpDwnValue(NumUpDwn As NumericUpDown, val As Decimal) - Set the NumUpDwn value up to the NumUpDwn Maximum and Minimum value"
    ''' <summary>
    ''' Decimal overload: the value is compared and assigned as Decimal, so a fractional value
    ''' inside the range keeps its digits. For example, 2.5 with range 0..10 stays 2.5.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Decimal)
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            Dim StpWatch As Boolean = False
            If StpWatch Then MsgBox("SetNumUpDwnValue() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region

#Region "Private Sub SetNumUpDwnValuePoints(numUpDown As NumericUpDown, val As Integer) - Set the NumUpDwn value up to the NumUpDwn Maximum and Minimum value"
    ''' <summary>
    ''' Treats val as a raw integer whose implied decimals are set by the control's DecimalPlaces. A
    ''' setting of 1 divides by 10, 2 divides by 100, 0 keeps val, and anything above 2 returns
    ''' without touching the control. Example: val 1234 with DecimalPlaces 2 gives 12.34, which is
    ''' then clamped like the other setters. The D suffix keeps the division in Decimal.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        Try

            Dim NmrcPrs As Decimal = val
            Select Case numUpDown.DecimalPlaces
                Case 1
                    NmrcPrs = val / 10D
                Case 2
                    NmrcPrs = val / 100D
                Case Is > 2
                    Exit Sub
            End Select
            If NmrcPrs > numUpDown.Maximum Then
                numUpDown.Value = numUpDown.Maximum
            ElseIf NmrcPrs < numUpDown.Minimum Then
                numUpDown.Value = numUpDown.Minimum
            Else
                numUpDown.Value = NmrcPrs
            End If

        Catch ex As Exception
            Dim StpWatch As Boolean = False
            If StpWatch Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region

#Region "Private Sub SetCmbBxIndex(CmbBx As ComboBox, Ix As UInt16) - Set ComboBox SelectIndex up to the Ix Maximum and Minimum value"
    ''' <summary>
    ''' Caps the index at the last item, so Ix 9 with 4 items selects 3. With an empty list Count -
    ''' 1 is -1, so any Ix selects -1 and clears the selection. Setting SelectedIndex raises the
    ''' box's SelectedIndexChanged event, and the handler in this file checks MBVariable.AllEvntEnb
    ''' before acting.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As UInt16)
        Try
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If

        Catch ex As Exception
            Dim StpWatch As Boolean = False
            If StpWatch Then MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region

#Region "Private Sub SetCmbBxIndex(CmbBx As ComboBox, Ix As Integer) - Set ComboBox SelectIndex up to the Ix Maximum and Minimum value"
    ''' <summary>
    ''' Integer overload: negative indexes become 0, so -5 with 4 items selects 0. On an empty list
    ''' a negative Ix tries index 0, which throws; the exception is caught and the selection is left
    ''' as it was.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As Integer)
        Try
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If

        Catch ex As Exception
            Dim StpWatch As Boolean = False
            If StpWatch Then MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region

#Region "Private Function to convert tO IP Strings 2 UInt16 to One String"
    ''' <summary>
    ''' Splits two 16-bit words into four octets, taking the low byte before the high byte of each
    ''' word, and prints them as four three-digit fields with no separators. Example: IpVal1
    ''' &amp;H0201 gives 001002 for the first two fields. The output has the same field widths as
    ''' RdIpTxtBx but without its dots.
    ''' </summary>
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UInt16, ByVal IpVal2 As UInt16) As String
        Dim StateVeriable As String
        Try
            StateVeriable = ""
            StateVeriable = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal1 And &HFF, (IpVal1 >> 8) And &HFF, IpVal2 And &HFF, (IpVal2 >> 8) And &HFF)
            Return StateVeriable
        Catch ex As Exception
            Dim StpWatch As Boolean = False
            If StpWatch Then MsgBox("CnvrtIpIntToStr() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return ""
        End Try
    End Function
#End Region
#Region "Private Function to convert tO IP Strings 4 Byte to One String"
    ''' <summary>
    ''' Prints the first four bytes in array order as three-digit fields with no separators. An
    ''' array shorter than four elements throws, and the caught exception returns an empty string.
    ''' </summary>
    Private Function CnvrtIpBytToStr(ByVal IpVal() As Byte) As String
        Dim StateVeriable As String
        Try
            StateVeriable = ""
            StateVeriable = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal(0), IpVal(1), IpVal(2), IpVal(3))
            Return StateVeriable
        Catch ex As Exception
            Dim StpWatch As Boolean = False
            If StpWatch Then MsgBox("CnvrtIpBytToStr() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return ""
        End Try
    End Function
#End Region

#Region "Private Function to convert tO Date/Time Strings UInt16 to One String"
    ''' <summary>
    ''' Formats a word as time text after a fixed date prefix: the low byte becomes the hour field
    ''' and the high byte the minute field, each two digits. Example: &amp;H1E08 gives the prefix
    ''' followed by 08:30. The bytes are not range-checked, so a low byte of 25 prints as 25.
    ''' </summary>
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UInt16) As String
        Try
            Dim StateVeriable As String = ""
            StateVeriable = String.Format("01.01.2001 {0:00}:{1:00}", DtTMVal And &HFF, DtTMVal >> 8)
            Return StateVeriable
        Catch ex As Exception
            Dim StpWatch As Boolean = False
            If StpWatch Then MsgBox("CnvrtDtTmIntToStr() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' The fallback returns the same fixed prefix with 00:00.
            Return "01.01.2001 00:00"
        End Try
    End Function
#End Region


End Class
End Namespace
