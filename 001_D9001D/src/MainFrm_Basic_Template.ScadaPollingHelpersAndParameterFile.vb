' Handles device identification, the SCADA polling cycle, tab switching, menu handlers, helpers
' that set form controls, and the binary parameter file. ScadaStart identifies the device with
' FindDevice and enables PollingTimer. Each tick checks PollCancel and RequestPending, and
' HandleRequest runs the queued read or write before restarting the timer. ScadaStop only raises
' PollCancel, so the shutdown itself happens on the next tick through SetStopParam.
' PrmtrsSaveToPrm and PrmtrsLoadToPrm share one layout: three type-info values, 2048 data words,
' then a 32-bit sum of all of them, with PrmTypInfo carrying the type values in both directions.
Namespace D9001D
Partial Public Class MainFrm_Basic_Template
    Inherits System.Windows.Forms.Form

#Region "OTHER (enable, visible, clear etc.) )"

#Region "Device Found"
    ''' <summary>
    ''' Returns the text shown in the status strip: an ID/hardware/software line when the first
    ''' register word is an accepted device ID, otherwise the localized "DeviceNotFound" text with
    ''' DeviceType reset to 0. It returns an empty string only if the outer block throws.
    ''' </summary>
    Public Function FindDevice() As String
        Dim DeviceInfoStr As String
        Dim DeviceFlag As Boolean
        Dim ExcptnMsg As Exception
        Try
            DeviceInfoStr = ""

            'می خوانیم Device Info رو   =====***++***====

            SetMBVars(&H2941, 3, 1)
            ' A result of 1 is taken as a good read; only then are MBRdRegBuf(0..2) used.
            If Glb_ReadHoldingRegister() = 1 Then
                ' Only the listed IDs count as a supported device; any other first word takes the
                ' not-found branch.
                DeviceFlag = ((MBRdRegBuf(0) = &HD700) Or (MBRdRegBuf(0) = &HD500) Or (MBRdRegBuf(0) = &HD300) Or _
                                (MBRdRegBuf(0) = &HD509) Or (MBRdRegBuf(0) = &HD100) Or (MBRdRegBuf(0) = &HD100))
                If DeviceFlag Then
                    Try
                        ' DevTypInfo and SWVersion are written before the string is built, so an
                        ' exception in the formatting below leaves these updated even though the
                        ' text reports not found.
                        DevTypInfo(0) = MBRdRegBuf(0)
                        DevTypInfo(1) = MBRdRegBuf(1)
                        DevTypInfo(2) = MBRdRegBuf(2)
                        SWVersion = MBRdRegBuf(2)
                        DeviceInfoStr = "Device ID: " & MBRdRegBuf(0).ToString("X4")
                        ' The hardware word is printed as a plain number with one decimal, so 2
                        ' shows as "2.0".
                        DeviceInfoStr = DeviceInfoStr & " - HW Ver: " & MBRdRegBuf(1).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                        ' The software word is read as hex digits and then scaled: 0x0012 gives
                        ' Hex "12", CDbl 12, then 1.2 shown as "1.2". A word whose hex form holds
                        ' letters, such as 0x001A, makes CDbl throw, and the inner Catch reports
                        ' not found.
                        DeviceInfoStr = DeviceInfoStr & " - SW Ver: " & (CDbl(Hex(MBRdRegBuf(2))) / 10).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                    Catch ExcptnMsg
                        DeviceInfoStr = languageDict.Item("DeviceNotFound")
                        DeviceType = 0
                    End Try
                Else
                    DeviceInfoStr = languageDict.Item("DeviceNotFound")
                    DeviceType = 0
                End If
            Else
                DeviceInfoStr = languageDict.Item("DeviceNotFound")
                DeviceType = 0
            End If
            TlStrpLbl1_DeviceID.Text = DeviceInfoStr
            FindDevice = DeviceInfoStr

        Catch ExcptnMsg
            ' DeviceFlag is set False before the test, so no message box appears and the caller
            ' just gets an empty string.
            DeviceFlag = False
            If (DeviceFlag = True) Then MsgBox("MainFrm_D100/FindDevice()  : ---> " & ExcptnMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            FindDevice = ""
        End Try
    End Function

    ''' <summary>
    ''' The Try body cannot fail, so this returns 1 every time. PollingTimer_Tick treats 1 as a good
    ''' result and keeps its current interval.
    ''' </summary>
    Public Function GetScadaData() As Byte
        Try

            GetScadaData = 1

        Catch ExcptnMsg As Exception
            If (False = True) Then MsgBox("GetScadaData() : ---> " & ExcptnMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            GetScadaData = 0
        End Try
    End Function
#End Region


#Region "Timer"
    ''' <summary>
    ''' tck is the Now.Ticks value taken when the poll started. The result is the interval still
    ''' left in the MBPollTimeVar period, never less than MBPollTimeMin. Because tck is ByVal,
    ''' reusing it here does not change the caller's value.
    ''' </summary>
    Public Function CalcPollTmrInterval(ByVal tck As Long) As Integer
        Dim IntrvlTime As Integer = MBPollTimeMin
        Dim PollDiff As Double
        Dim ExcptnMsg As Exception
        Try
            'Suppose interval is 2000ms and because of errors in poll we space requests. so now read time is more than polling time. So we need to calculate to compensate the loss time.
            tck = Now.Ticks() - tck
            ' Ticks are 100 ns units, so dividing by 10000 gives elapsed milliseconds.
            PollDiff = tck / 10000
            If (PollDiff > MBPollTimeVar) Then
                IntrvlTime = MBPollTimeMin
            Else
                ' With MBPollTimeVar 2000 and 500 ms elapsed, the result is 1500. With 1990 ms
                ' elapsed only 10 ms remain, which is under 20, so MBPollTimeMin is used instead.
                If ((MBPollTimeVar - PollDiff) < 20) Then
                    IntrvlTime = MBPollTimeMin
                Else
                    IntrvlTime = Math.Round(MBPollTimeVar - PollDiff)
                End If
            End If
            CalcPollTmrInterval = IntrvlTime
        Catch ExcptnMsg
            If (False = True) Then MsgBox("CalcPollTmrInterval() : ---> " & ExcptnMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            CalcPollTmrInterval = 1200
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 on every path. The return value carries no status; callers see the outcome through
    ''' ScanModeActive and the status label.
    ''' </summary>
    Public Function ScadaStart() As Byte
        Dim ScadaDataFlg As Byte = 0
        Dim ExcptnMsg As Exception
        Try
            If (ConnectStatus = True) Then

                FindDevice()
                ' A fresh read from the device happens only when the saved main tab is the SCADA
                ' view (0), as set by SlctMainTab.
                If My.Settings.MainTabPg = 0 Then
                    ReadFromDevice()
                End If
                ' The timer interval is set before the flags and Enabled, so the first tick
                ' already uses the full polling period.
                PollingTimer.Interval = MBPollTimeVar
                PollCancel = False
                PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True
                GrpBx_Gnrl_KeyBrd.Enabled = True
                SimButEnb = True '22 September 2013
            Else
                TlStrpLbl1_DataSts.Text = languageDict.Item("Pleasechecktheconnection!")
                ScanModeActive = False
            End If

            ' The read buttons are enabled once, on the first start after FirstTimeDataReady is
            ' set, whether or not the connection check passed.
            If (FirstTimeDataReady = True) Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If

            ScadaStart = ScadaDataFlg
        Catch ExcptnMsg
            If (False = True) Then MsgBox("MainFrm_D500/ScadaStart() : ---> " & vbCrLf & ExcptnMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ScadaStart = 0
        End Try
    End Function

    ''' <summary>
    ''' Does not touch the timer. PollingTimer keeps running until its next tick sees PollCancel and
    ''' calls SetStopParam.
    ''' </summary>
    Public Sub ScadaStop()

        PollCancel = True
        ScanModeActive = False ' the problem occures is when the scada stop button presed, in this case everything cancel. but the main part of scada that getting data has to wait fine timer tick finish.
    End Sub

    ''' <summary>
    ''' Called from PollingTimer_Tick once PollCancel is seen. It clears PollStatus, which
    ''' ScadaStart set.
    ''' </summary>
    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False ' 22 September 2013 to enable user to exit from Scada by pressing Scada Start button
    End Sub

    ''' <summary>
    ''' Blocks the caller for about ms100cnt ticks of DelayTimer, each MBPollTimeMin long, while
    ''' Application.DoEvents keeps the form responsive. Other event handlers, including PollingTimer
    ''' ticks, can run during the wait. A count of 0 or less returns at once.
    ''' </summary>
    Private Sub Delay100ms(ByVal ms100cnt As Integer)
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        Do While (DelayCount > 0)
            Application.DoEvents()
        Loop
        DelayTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Counts down the wait started by Delay100ms. It also stops itself once the count drops below
    ''' zero, even if Delay100ms has not disabled it yet.
    ''' </summary>
    Private Sub DelayTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayTimer.Tick
        DelayCount -= 1
        If DelayCount < 0 Then
            DelayTimer.Enabled = False
        End If
    End Sub
    Private Sub PollingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick
        ' GetScdFlag starts at 0. When bool_ScadaDataCancel is False, the retry branch below runs
        ' and the interval is forced to 1200.
        Dim GetScdFlag As Byte

        If bool_ScadaDataCancel = True Then
            GetScdFlag = GetScadaData()
        End If
        ' A result of 0, 3 or 255 switches to a 1200 ms interval. GetScadaData returns 1, which
        ' keeps the current interval.
        If (GetScdFlag = 0) Or (GetScdFlag = 3) Or (GetScdFlag = 255) Then

            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True

        End If

        If PollCancel = True Then
            PollingTimer.Enabled = False

            SetStopParam()
        End If

        ' The timer is stopped while HandleRequest runs a blocking read or write, so no tick fires
        ' in the middle. HandleRequest restarts it.
        If RequestPending = True Then
            PollingTimer.Stop()
            HandleRequest()

        End If
    End Sub
    ''' <summary>
    ''' Runs the operation queued in RequestType. Codes 0, 2, 3, 4 and 5 each clear FastRqstRspns
    ''' and RequestPending and restart PollingTimer. Any other code matches no case, so
    ''' RequestPending stays True and the timer stays stopped.
    ''' </summary>
    Private Sub HandleRequest()

        Select Case RequestType
            Case 0
                FastRqstRspns = False
                RequestPending = False

                ' Code 0 performs no operation; it only acknowledges the request and resumes
                ' polling.
                PollingTimer.Start()

            Case 2
                FastRqstRspns = False
                ReadFromDevice()
                ' RequestPending is cleared only after the operation returns, so a tick cannot
                ' start the same request a second time.
                RequestPending = False
                PollingTimer.Start()

            Case 3
                FastRqstRspns = False
                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()

            Case 4
                FastRqstRspns = False
                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 5
                FastRqstRspns = False
                WriteToFile()
                RequestPending = False
                PollingTimer.Start()
        End Select

    End Sub

#End Region


#Region "MainTabControl"
    ''' <summary>
    ''' Tab 0 is the SCADA view; 10, 20 and 30 all select main tab page 1, and only 30 also shows
    ''' TbCntrl_MainsCnfg. Any other value changes nothing except clearing LcdRdDataEnb. The code is
    ''' stored in My.Settings.MainTabPg, which ScadaStart reads.
    ''' </summary>
    Private Sub SlctMainTab(ByVal tab As Integer)
        LcdRdDataEnb = False
        Select Case tab
            Case 0
                AllConfgTbPgUnVisible()
                TbCntrl_AllViewScd.Visible = True
                TbCntrl_AllViewScd.Show()
                TrVw_MainScd.Select()
                TbCntrl1_Main.SelectTab(0)
                My.Settings.MainTabPg = 0
                ' LCD data reading is enabled only when the SCADA view is shown with its first
                ' sub-tab selected; every other path leaves it False.
                If TbCntrl_AllViewScd.SelectedIndex = 0 Then LcdRdDataEnb = True

            Case 10

                TbCntrl_AllViewScd.Visible = False
                ' Each config tab hides TbCntrl_MainsCnfg first, so only case 30 ends with it
                ' visible.
                AllConfgTbPgUnVisible()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 10
                My.Settings.MainTabPg = 10

            Case 20
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 20
                My.Settings.MainTabPg = 20
            Case 30
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_MainsCnfg.Visible = True
                TbCntrl_MainsCnfg.Show()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 30
                My.Settings.MainTabPg = 30

        End Select
    End Sub

    Private Sub AllConfgTbPgFillDock()
        TbCntrl_MainsCnfg.Dock = DockStyle.Fill
    End Sub
    Private Sub AllConfgTbPgUnVisible()
        TbCntrl_MainsCnfg.Visible = False
    End Sub
    Private Sub AllConfgTbPgEnbDis(ByVal sts As Boolean)
        TbCntrl_MainsCnfg.Enabled = sts
    End Sub

#End Region


#Region "MenuStrip_Item"

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        AllLoopEnable = False 'Change added for testing.
        ' AllLoopEnable is cleared before the form is disposed and the application exits.
        Me.Dispose()
        Application.Exit()
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub
    ''' <summary>
    ''' SCADA is started only when connected and not already scanning, so an active poll is not
    ''' restarted and FindDevice is not run again.
    ''' </summary>
    Private Sub OpenConnectionFrame()
        frmMainConnection.Visible = True
        If ConnectStatus = True And ScanModeActive = False Then
            ScadaStart()
        End If
    End Sub
    ''' <summary>
    ''' Acts only when the item is unchecked. A correct password turns protection off, enables
    ''' config mode and saves the choice. A wrong one keeps protection on and config mode off
    ''' without changing the check marks.
    ''' </summary>
    Private Sub DisableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableTlStrpMnItm.Click
        If DisableTlStrpMnItm.Checked = False Then
            passForm.ShowDialog()
            If passForm.GetSetPassMatch = True Then
                PassPrtctEnbl = False
                DisableTlStrpMnItm.Checked = True
                EnableTlStrpMnItm.Checked = False
                CnfgModeEnable = True
                My.Settings.UsrSt_PassEnb = False
            Else
                PassPrtctEnbl = True
                CnfgModeEnable = False

            End If
        End If
    End Sub
    ''' <summary>
    ''' Acts only when the item is unchecked. A correct password turns protection on, disables
    ''' config mode and saves the choice. A wrong one sets PassPrtctEnbl False and leaves the check
    ''' marks and config mode unchanged.
    ''' </summary>
    Private Sub EnableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableTlStrpMnItm.Click
        If EnableTlStrpMnItm.Checked = False Then
            passForm.ShowDialog()
            If passForm.GetSetPassMatch = True Then
                PassPrtctEnbl = True
                DisableTlStrpMnItm.Checked = False
                EnableTlStrpMnItm.Checked = True
                CnfgModeEnable = False
                My.Settings.UsrSt_PassEnb = True
            Else
                PassPrtctEnbl = False
            End If
        End If
    End Sub
#End Region

#Region "Clamp function"
    ''' <summary>
    ''' Cuts Val down to a whole multiple of FrmtVal, toward zero. Fractional steps are scaled by
    ''' 10^DigAftrPnt first: Val 12.37, FrmtVal 0.05, DigAftrPnt 2 gives 1237 Mod 5 = 2, so 1235/100
    ''' = 12.35. Val 17 with FrmtVal 5 gives 15; Val -17 gives -15.
    ''' </summary>
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal
        Dim TstVal As Integer, DcmlPl As Integer = 1
        Dim ResTstVal As Integer
        Dim FrmtInt As Integer
        If FrmtVal < 1 Then DcmlPl = CInt(10 ^ DigAftrPnt)
        TstVal = CInt(Val * DcmlPl)
        ' When the scaled step is 0 (FrmtVal 0, or FrmtVal 0.001 with two digits), the Mod below
        ' throws DivideByZeroException, which this function does not catch.
        FrmtInt = CInt(FrmtVal * DcmlPl)
        ResTstVal = TstVal Mod FrmtInt
        ClmpValue = (TstVal - ResTstVal) / DcmlPl
    End Function
#End Region


#Region " UsrCntrl PageDev "


#Region "NumerricUpDownSetValue"
    ''' <summary>
    ''' Sets the control to val clamped into its Minimum..Maximum range. Any exception is swallowed,
    ''' leaving the control's value as it was.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As System.Windows.Forms.NumericUpDown, ByVal val As Byte)
        Dim ErrMsg As Exception
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ErrMsg
            If False = True Then MsgBox("SetNumUpDwnValue() : ---> " & ErrMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Integer overload, for values that can be negative and need the Minimum clamp.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As System.Windows.Forms.NumericUpDown, ByVal val As Integer)
        Dim ErrMsg As Exception
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ErrMsg
            If False = True Then MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ErrMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' UShort overload, for raw 16-bit register values.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As System.Windows.Forms.NumericUpDown, ByVal val As UShort)
        Dim ErrMsg As Exception
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ErrMsg
            If False = True Then MsgBox("SetNumUpDwnValue() : ---> " & ErrMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Decimal overload, for values already scaled to the control's decimal places.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As System.Windows.Forms.NumericUpDown, ByVal val As Decimal)
        Dim ErrMsg As Exception
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ErrMsg
            If False = True Then MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ErrMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' val is a fixed-point integer scaled by the control's DecimalPlaces. With DecimalPlaces 1,
    ''' 235 becomes 23.5, and the range checks use that scaled value. When the value is in range but
    ''' DecimalPlaces is 3 or more, no case matches and the control keeps its value.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        Dim valD As Double
        Dim valI As Integer
        Dim errMsg As Exception

        Try
            If val / (10 ^ numUpDown.DecimalPlaces) > numUpDown.Maximum Then
                numUpDown.Value = numUpDown.Maximum
            ElseIf val / (10 ^ numUpDown.DecimalPlaces) < numUpDown.Minimum Then
                numUpDown.Value = numUpDown.Minimum
            Else
                valD = val

                Select Case numUpDown.DecimalPlaces
                    Case 0
                        numUpDown.Value = valD
                    Case 1
                        numUpDown.Value = valD / 10
                    Case 2
                        numUpDown.Value = valD / 100
                End Select
            End If
        Catch errMsg
            If False = True Then MsgBox("SetNumUpDwnValue() : ---> " & errMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region "ComboBox Item index"
    ''' <summary>
    ''' Clamps to a valid index; on an empty list Count - 1 is -1, so any Ix sets SelectedIndex -1
    ''' and clears the selection. As a UShort, Ix is never below 0.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As System.Windows.Forms.ComboBox, ByVal Ix As UShort)
        Dim ErrMsg As Exception
        Try
            If Ix > (CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = (CmbBx.Items.Count - 1)
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If
        Catch ErrMsg
            If False = True Then MsgBox("SetCmbBxIndex() : ---> " & ErrMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' A negative Ix selects item 0. On an empty list that assignment throws, and the exception is
    ''' swallowed.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As System.Windows.Forms.ComboBox, ByVal Ix As Integer)
        Dim ErrMsg As Exception
        Try
            If Ix > (CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = (CmbBx.Items.Count - 1)
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If
        Catch ErrMsg
            If False = True Then MsgBox("SetCmbBxIndex() : ---> " & ErrMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

#Region "Check Bit"
    ''' <summary>
    ''' True when Val shares any set bit with BSET(BitIx). Any exception yields False.
    ''' </summary>
    Private Function ChckBitOnValue(ByVal Val As UShort, ByVal BitIx As Integer) As Boolean
        Dim ErrMsg As Exception
        Try
            If ((Val And BSET(BitIx)) <> 0) Then
                ChckBitOnValue = True
            Else
                ChckBitOnValue = False
            End If

        Catch ErrMsg
            If False = True Then MsgBox("ChckBitOnValue() : ---> " & ErrMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ChckBitOnValue = False
        End Try
    End Function
#End Region

#Region " Page  Configuration Setup Devices  "

    ''' <summary>
    ''' Reads BitParam(0) into a local only. The only visible effect is the message box shown if
    ''' that read throws.
    ''' </summary>
    Private Sub SetPageGensConfig()

        Try
            Dim Prm_Int16 As UInt16
            Dim Prm_Dec As Decimal = 0
            Prm_Int16 = CnfgElcPrm.BitParam(0) 'Reserve()

        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show("SetPageGensConfig() ---> : " + ex.ToString, "Rainbow Plus", System.Windows.Forms.MessageBoxButtons.OK)
        End Try
    End Sub
    ''' <summary>
    ''' Writes BitParam(0) back with the value just read, so the stored value ends up as before.
    ''' </summary>
    Private Sub GetPageGensConfig()

        Dim Prm_Int16 As UInt16
        Dim ErrMsg As Exception

        Try
            Prm_Int16 = CnfgElcPrm.BitParam(0) 'Reserve()
            CnfgElcPrm.BitParam(0) = Prm_Int16
        Catch ErrMsg
            If False = True Then MsgBox("GetPageGensConfig() : ---> " & ErrMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region

#End Region

#Region " General Functions - Parameters load from & save to file "
    ''' <summary>
    ''' Builds a string with one character per byte using Chr, so byte codes above 127 map through
    ''' the system ANSI code page. An empty array gives an empty string.
    ''' </summary>
    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String
        Dim LoopVar As Integer
        Dim ErrMsg As Exception

        Try
            ChrToStr = ""
            For LoopVar = 0 To (ChrBuf.Length - 1)
                ChrToStr = ChrToStr & Chr(ChrBuf(LoopVar))
            Next

        Catch ErrMsg
            If False = True Then MsgBox("ChrToStr() : ---> " & ErrMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ChrToStr = ""
        End Try
    End Function
    ''' <summary>
    ''' Inverse of ChrToStr: one byte per character from Asc. A character whose Asc code does not
    ''' fit in a Byte throws, and the catch returns a zero-filled buffer of the same length. An
    ''' empty string gives an empty array.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()
        Dim LoopVar As Integer
        Dim ChrVal As Byte
        Dim ErrMsg As Exception

        Try
            Dim ChrBuf(LcdStr.Length - 1) As Byte
            For LoopVar = 1 To LcdStr.Length
                ChrVal = Asc(Mid(LcdStr, LoopVar, 1))
                ChrBuf(LoopVar - 1) = ChrVal
            Next
            StrToChr = ChrBuf
        Catch ErrMsg
            If False = True Then MsgBox("StrToChr() : ---> " & ErrMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            StrToChr = (New Byte((LcdStr.Length) - 1) {})
        End Try
    End Function
    ''' <summary>
    ''' Overwrites every element in place with the code of FlsChr; the array's length and identity
    ''' stay the same.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)
        Dim LoopVar As Integer
        Dim ErrMsg As Exception

        Try
            For LoopVar = 0 To (ChrBuf.Length - 1)
                ChrBuf(LoopVar) = Asc(FlsChr)
            Next

        Catch ErrMsg
            If False = True Then MsgBox("FlushToChr() : ---> " & ErrMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the file PrmtrsSaveToPrm writes: three UInt16 type words into PrmTypInfo, 2048 UInt16
    ''' words into DataBuf, then a UInt32 that must equal the sum of all 2051 words. DataBuf needs
    ''' at least 2048 elements and is filled before the checksum is compared. Callers must therefore
    ''' ignore DataBuf when False is returned.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim CrrctFileFlg As Boolean = False
        Dim FileDataReader As System.IO.BinaryReader
        Dim CheckSum As Integer, LoopCount As Integer
        Dim DataInt16 As UInt16
        Dim ReadFileSt As System.IO.FileStream
        Dim LoopCnt As Integer
        Dim ExcptnMsg As Exception


        Try
            ReadFileSt = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            FileDataReader = New System.IO.BinaryReader(ReadFileSt)
            CheckSum = 0 'Clear CheckSum

            DataInt16 = 0

            LoopCount = 0

            ' The full layout is 6 + 4096 + 4 = 4106 bytes. A file of 4100 to 4105 bytes passes
            ' this gate, then runs out during the reads and ends in the Catch.
            If (ReadFileSt.Length >= 4100) Then

                'Type Info Read 3 Word
                For LoopCnt = 0 To 2
                    DataInt16 = FileDataReader.ReadUInt16()
                    ' The largest possible sum, 2051 x 65535 = 134,412,285, fits in an Integer, so
                    ' the running total cannot overflow.
                    CheckSum = CheckSum + DataInt16
                    PrmTypInfo(LoopCnt) = DataInt16
                Next

                'Data Parameters 4096 Data ReadByes
                For LoopCnt = 0 To 2047
                    DataInt16 = FileDataReader.ReadUInt16()
                    CheckSum = CheckSum + DataInt16
                    DataBuf(LoopCnt) = DataInt16
                Next

                ' &HFFFFFFFF is Integer -1 in VB, so the And leaves the non-negative sum unchanged
                ' before it is compared with the stored UInt32.
                If FileDataReader.ReadUInt32() = Convert.ToUInt32(CheckSum And &HFFFFFFFF) Then
                    CrrctFileFlg = True
                Else
                    CrrctFileFlg = False
                    ' Type info is cleared on any rejection, so stale type words from a bad file
                    ' are not kept.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                CrrctFileFlg = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            FileDataReader.Close()
            ReadFileSt.Close()
        Catch ExcptnMsg
            MsgBox(languageDict.Item("ParametersLoadFromFile") & vbCrLf & ExcptnMsg.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            ' The stream or reader can be Nothing here when opening the file threw, hence the
            ' checks before Close.
            If FileDataReader IsNot Nothing Then FileDataReader.Close()
            If ReadFileSt IsNot Nothing Then ReadFileSt.Close()
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return False
        End Try

        Return CrrctFileFlg
    End Function
    ''' <summary>
    ''' Writes the layout PrmtrsLoadToPrm reads: PrmTypInfo(0..2), DataBuf(0..2047), then the
    ''' Integer sum of all of them as a UInt32. Returns False after any exception. DataBuf needs at
    ''' least 2048 elements.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim FileDataWriter As System.IO.BinaryWriter
        Dim LoopCount As Integer
        Dim WriteFileSt As System.IO.FileStream
        Dim LoopCnt As Integer
        Dim ExcptnMsg As Exception

        Try
            ' OpenOrCreate does not truncate. A longer existing file keeps its trailing bytes
            ' after the 4106 written here; loading reads only the leading part.
            WriteFileSt = New System.IO.FileStream(filename, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
            FileDataWriter = New System.IO.BinaryWriter(WriteFileSt) 'Add binary write to File

            LoopCount = 0

            'WriteInfo 6 Byte
            For LoopCnt = 0 To 2
                LoopCount = LoopCount + PrmTypInfo(LoopCnt)
                FileDataWriter.Write(PrmTypInfo(LoopCnt))
            Next

            'Data Parameters 4096 Data WriteByes
            For LoopCnt = 0 To 2047
                LoopCount = LoopCount + DataBuf(LoopCnt)
                FileDataWriter.Write(DataBuf(LoopCnt))
            Next
            FileDataWriter.Write(Convert.ToUInt32(LoopCount And &HFFFFFFFF))
            FileDataWriter.Close()
            WriteFileSt.Close()

        Catch ExcptnMsg
            MsgBox(ExcptnMsg.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            ' Each Close has its own Try, so a failing writer Close still lets the stream be
            ' closed.
            Try
                If FileDataWriter IsNot Nothing Then FileDataWriter.Close()
            Catch
            End Try
            Try
                If WriteFileSt IsNot Nothing Then WriteFileSt.Close()
            Catch
            End Try
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Collects the form's config page into CnfgElcPrm and then runs InitGetCnfgPrgPrm. Exceptions
    ''' from either call are swallowed.
    ''' </summary>
    Private Sub GetAllPageCnfgData()

        Try

            GetPageGensConfig()

            InitGetCnfgPrgPrm()

        Catch ExcptnMsg As Exception
            If False = True Then MsgBox("GetAllPageCnfgData() : ---> " & ExcptnMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
    ''' <summary>
    ''' The result is 0 plus the count returned by InitSetCnfgPrgPrm, so it equals that call's
    ''' return value.
    ''' </summary>
    Public Function GetDeviceCnfgAllFrmFile() As Integer
        GetDeviceCnfgAllFrmFile = 0
        ' Read parameters(Program) From file
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgPrgPrm()

    End Function
#Region "Write to File"
    ''' <summary>
    ''' Returns the largest of the 16 entries ValBuf(SndIx, 0..15, 1) with 10% headroom added. The
    ''' search starts at 0, so all-negative entries give 0. A floor is then applied:
    ''' SndMinValBuf(SndIx) + 3 when that minimum is negative, otherwise 3. Returns 3 when an
    ''' exception occurs.
    ''' </summary>
    Private Function MaxValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
        Dim LoopIx As Integer
        Dim TempVal As Short
        Dim ErrMsg As Exception

        Try
            TempVal = (0)
            For LoopIx = 0 To 15
                If ValBuf(SndIx, LoopIx, 1) > TempVal Then
                    TempVal = (ValBuf(SndIx, LoopIx, 1))
                End If
            Next
            ' A negative minimum gives a floor of at most 2. With a minimum of -1 and no positive
            ' entries, the floor is 2 and the result is Round(2.2) = 2.
            If SndMinValBuf(SndIx) < 0 Then
                If TempVal < (SndMinValBuf(SndIx) + 3) Then
                    TempVal = (SndMinValBuf(SndIx) + 3)
                End If
            Else
                If TempVal < (3) Then
                    TempVal = (3)
                End If
            End If
            ' Adds 10% headroom with half-to-even rounding: 50 gives 55, 5 gives 6 (from 5.5) and
            ' 15 gives 16 (from 16.5). A maximum above 29788 is held at Short.MaxValue.
            TempVal = Math.Round(Math.Min(110 * (TempVal) / (100), Short.MaxValue))
            MaxValFnc = (TempVal)
        Catch ErrMsg
            If False = True Then MsgBox(" MaxValFnc() : ---> " & ErrMsg.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' 3 matches the floor used for a non-negative minimum.
            MaxValFnc = (3)
        End Try
    End Function


#End Region

#End Region

#End Region

End Class

End Namespace
