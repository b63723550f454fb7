' Builds the parameter editing controls from the rows of DT_ParameterControls, and handles
' connecting to the device. For controls, column 13 of a row names the target group box and column
' 6 picks a builder that reads the row's other columns. Each control the builder returns is added
' to both the group box and ParameterControlsList. For connections, Remote_Connect picks a
' per-transport routine by connection type, and that routine calls FindDevice when ConnectStatus
' is set. The routine then enables or clears the main buttons from the returned text. These
' routines share the flags RequestPending, FirstTimeDataReady and bool_ScadaDataCancel.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Threading
Imports DK_MultiControls
Imports D9001D.frmGlobalMain_DPR400

Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cleared by ClrMainFrmBtn and after a successful TCP, SCADA or USB identification, but
    ''' Remote_USB_Connect sets it enabled again at its end in every case.
    ''' </summary>
    Friend WithEvents BtMdTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlStrpLbl6_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl4_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl1_DeviceID As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl2_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl_CnctType As System.Windows.Forms.ToolStripLabel

    'Working Variables

    Private DT_ParameterControls As DataTable

    ''' <summary>
    ''' DT_ParameterControls must be filled before this runs. Rows are handled in table order, so
    ''' controls are added to the group box in that order.
    ''' </summary>
    Private Sub AddExistingParameterControlsToTabControl(ByVal grpBx As GroupBox)

        Dim tmpRow As DataRow
        For Each tmpRow In DT_ParameterControls.Rows
            ' Only rows whose column 13 text equals the group box name exactly are used; rows for
            ' other boxes are passed over.
            If tmpRow.Item(13) = grpBx.Name.ToString Then

                Select Case tmpRow.Item(6)

                    Case "ComboControl"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(tmpRow))

                    Case "ComboControl2"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl2_FirstTime(tmpRow))

                    Case "ComboBox"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboBoxControl_FirstTime(tmpRow))

                    Case "ComboBoxSTD"
                        AddParameterControlToSelectedTab(grpBx, Create_CmbBox_Std_FirstTime(tmpRow))

                    Case "NumericUpDown"
                        AddParameterControlToSelectedTab(grpBx, Create_NumericControl_FirstTime(tmpRow))

                    Case "CheckBox"
                        AddParameterControlToSelectedTab(grpBx, Create_CheckBoxControl_FirstTime(tmpRow))

                    Case "MaskedControl"
                        AddParameterControlToSelectedTab(grpBx, Create_MaskedControl_FirstTime(tmpRow))

                    Case "IPSelectControl"
                        AddParameterControlToSelectedTab(grpBx, Create_IPSelectControl_FirstTime(tmpRow))

                    Case "UserScreenSelection"
                        AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl_FirstTime(tmpRow))

                    Case "InputController"
                        AddParameterControlToSelectedTab(grpBx, Create_ICSelectControl_FirstTime(tmpRow))

                    Case "Button"
                        AddParameterControlToSelectedTab(grpBx, Create_ButtonControl_FirstTime(tmpRow))

                    ' An unknown class name is skipped, and later rows for this group box
                    ' are still created.
                    Case Else
                        Continue For

                End Select
            End If

        Next

    End Sub


    ''' <summary>
    ''' A Nothing result is dropped here, so the group box and ParameterControlsList receive the
    ''' same controls. In this code only Create_MaskedControl_FirstTime can return Nothing.
    ''' </summary>
    Private Sub AddParameterControlToSelectedTab(ByVal grpBx As GroupBox, ByVal cntrl As Control)

        If cntrl IsNot Nothing Then
            grpBx.Controls.Add(cntrl)
            ParameterControlsList.Add(cntrl)

        End If

    End Sub


#Region "Parameter Control Create.. First time "

    ''' <summary>
    ''' Column 18 holds a comma-separated list of input functions, and column 5 feeds SetInputNo.
    ''' </summary>
    Private Function Create_ICSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpTextBox As New DK_MultiControls.DK_InputController411
        Dim tmpInputStr As String
        Dim tmpStringArray() As String

        tmpInputStr = tmpRow.Item(18).ToString()
        ' Split never returns an empty array: an empty column 18 gives one empty string, and "a,b"
        ' gives two items.
        tmpStringArray = tmpInputStr.Split(CChar(","))

        With tmpTextBox
            .Name = CStr(tmpRow.Item(7))
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .SetInputNo = CStr(tmpRow.Item(5))
            .InputFunctions = tmpStringArray

            .BackColor = Color.White
        End With

        Return tmpTextBox

    End Function

    ''' <summary>
    ''' Column 18 is split on commas into ScreenVariables; position comes from columns 14 and 15.
    ''' </summary>
    Private Function Create_USSSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpTextBox As New DK_MultiControls.DK_ScreenSelection
        Dim tmpInputStr As String
        Dim tmpStringArray() As String
        Dim tmpStringArray1() As UInt32

        tmpInputStr = tmpRow.Item(18).ToString()
        tmpStringArray = tmpInputStr.Split(CChar(","))

        With tmpTextBox
            .Name = CStr(tmpRow.Item(7))
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .ScreenVariables = tmpStringArray

            .BackColor = Color.White
        End With

        ' Every control built here gets this same six-element mask, whatever the row holds; it is
        ' assigned after the With block.
        tmpStringArray1 = New UInt32() {3892314111UI, 4294967229UI, 4294967295UI, 0UI, 384UI, 64UI}
        tmpTextBox.SetStringsMask = tmpStringArray1

        Return tmpTextBox

    End Function

    ''' <summary>
    ''' The columns read are 4 name, 5 unit, 8 low limit, 9 high limit, 10 default, 11 divide ratio,
    ''' 12 increment and 14/15 position. UpdateAll runs last so it sees every property already set.
    ''' </summary>
    Private Function Create_ComboControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpTextBox As New DK_MultiControls.DK_ComboControl

        With tmpTextBox
            .Name = CStr(tmpRow.Item(7))
            .ParameterUnit = CStr(tmpRow.Item(5))
            .ParameterName = CStr(tmpRow.Item(4))
            ' A signed low limit drops the 65535 offset, as ComboControl2 and NumericUpDown do.
            If tmpRow.Item(3) = "UNSIGNED" Then
                .LowLimit = CInt(tmpRow.Item(8))
            Else
                ' CUInt minus an Integer literal is computed as Long, so it cannot overflow. For
                ' example, a stored 65530 becomes -5 and a stored 65535 becomes 0.
                .LowLimit = CInt(CUInt(tmpRow.Item(8)) - 65535)
            End If
            .HighLimit = CInt(tmpRow.Item(9))
            .DefaultValue = CInt(tmpRow.Item(10))
            ' CDbl then CInt rounds to the nearest whole number with ties to even, so "2.5" gives
            ' 2 and "3.5" gives 4.
            .DivideRatio = CInt(CDbl(tmpRow.Item(11)))
            ' The increment stays a Double here, so fractional steps such as 0.5 are kept.
            .IncrementValue = System.Convert.ToDouble(tmpRow.Item(12))

            .BackColor = Color.White
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .UpdateAll()
        End With

        Return tmpTextBox

    End Function
    ''' <summary>
    ''' Reads the same columns as Create_ComboControl_FirstTime, plus columns 19, 20 and 21 for the
    ''' factor and the numeric up-down limits.
    ''' </summary>
    Private Function Create_ComboControl2_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpTextBox As New DK_MultiControls.DK_ComboControl2

        With tmpTextBox
            .Name = CStr(tmpRow.Item(7))
            .ParameterUnit = CStr(tmpRow.Item(5))
            .ParameterName = CStr(tmpRow.Item(4))
            If tmpRow.Item(3) = "UNSIGNED" Then
                .LowLimit = CInt(tmpRow.Item(8))
            Else
                .LowLimit = CInt(CUInt(tmpRow.Item(8)) - 65535)
            End If
            .HighLimit = CInt(tmpRow.Item(9))
            .DefaultValue = CInt(tmpRow.Item(10))
            .DivideRatio = CInt(CDbl(tmpRow.Item(11)))
            .IncrementValue = System.Convert.ToDouble(tmpRow.Item(12))

            .BackColor = Color.White
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))

            ' Columns 19 to 21 are read by no other builder shown here.
            .Factor = CInt(tmpRow.Item(19))
            .LowLimitNumUpDwn = CInt(tmpRow.Item(20))
            .HighLimitNumUpDwn = CInt(tmpRow.Item(21))
            .UpdateAll()
        End With

        Return tmpTextBox

    End Function
    ''' <summary>
    ''' Uses the same limit columns and signed-offset rule as the combo builders, but finishes with
    ''' UpdateControl instead of UpdateAll.
    ''' </summary>
    Private Function Create_NumericControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpTextBox As New DK_MultiControls.DK_NumericUpDown

        With tmpTextBox
            .Name = CStr(tmpRow.Item(7))
            .ParameterUnit = CStr(tmpRow.Item(5))
            .ParameterName = CStr(tmpRow.Item(4))

            If tmpRow.Item(3) = "UNSIGNED" Then
                .LowLimit = CInt(tmpRow.Item(8))
            Else
                .LowLimit = CInt(CUInt(tmpRow.Item(8)) - 65535)
            End If

            .HighLimit = CInt(tmpRow.Item(9))
            .DefaultValue = CInt(tmpRow.Item(10))
            .DivideRatio = CInt(CDbl(tmpRow.Item(11)))
            ' CInt rounds the increment to a whole number, so a column 12 value of 0.5 becomes 0
            ' and 1.5 becomes 2.
            .IncrementValue = CInt(tmpRow.Item(12))

            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .BackColor = Color.White
            .UpdateControl()

        End With

        Return tmpTextBox

    End Function

    ''' <summary>
    ''' List items come from column 18 split on commas without trimming, so "A, B" yields "A" and "
    ''' B".
    ''' </summary>
    Private Function Create_ComboBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpTextBox As New DK_MultiControls.DK_ComboBox
        Dim tmpInputStr As String
        Dim tmpStringArray() As String
        tmpInputStr = tmpRow.Item(18).ToString()

        ' CChar(","c) is a Char already, so the split is the same as in the other builders.
        tmpStringArray = tmpInputStr.Split(CChar(","c))

        With tmpTextBox
            .Name = CStr(tmpRow.Item(7))
            .ParameterName = CStr(tmpRow.Item(4))
            .UpdateList = tmpStringArray
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .BackColor = Color.White
            .UpdateAll()
        End With

        Return tmpTextBox
    End Function

    ''' <summary>
    ''' Built like Create_ComboBoxControl_FirstTime, and additionally routes its selection changes
    ''' to UpdateCntrlEnableOrNot.
    ''' </summary>
    Private Function Create_CmbBox_Std_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpTextBox As New DK_MultiControls.DK_ComboBox_Std
        Dim tmpInputStr As String
        Dim tmpStringArray() As String

        tmpInputStr = tmpRow.Item(18).ToString()
        tmpStringArray = tmpInputStr.Split(CChar(","))

        With tmpTextBox
            .Name = CStr(tmpRow.Item(7))
            .ParameterName = CStr(tmpRow.Item(4))
            .UpdateList = tmpStringArray
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .BackColor = Color.White
            .UpdateAll()
        End With

        ' The handler is attached after UpdateAll, so any selection change raised during that
        ' initial fill does not reach UpdateCntrlEnableOrNot.
        AddHandler tmpTextBox.CmbBxSlctIdxChanged, AddressOf UpdateCntrlEnableOrNot

        Return tmpTextBox

    End Function

    Private Function Create_CheckBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpTextBox As New DK_MultiControls.DK_CheckBox

        With tmpTextBox
            .Name = CStr(tmpRow.Item(7))
            .ParameterName = CStr(tmpRow.Item(4))
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .BackColor = Color.White
            .UpdateAll()
        End With

        Return tmpTextBox
    End Function

    ''' <summary>
    ''' Column 4 becomes the button caption. The button starts disabled, and its clicks go to
    ''' Form_Button_Handler.
    ''' </summary>
    Private Function Create_ButtonControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim newBtn As New Button

        With newBtn
            .Name = CStr(tmpRow.Item(7))
            .Text = CStr(tmpRow.Item(4))
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .AutoSize = True

            ' Nothing in this builder enables the button; it stays disabled until some other code
            ' changes Enabled.
            .Enabled = False
        End With

        AddHandler newBtn.Click, AddressOf Form_Button_Handler

        Return newBtn

    End Function

    ''' <summary>
    ''' Picks a case from column 13. Output-label and input-label rows get a control only when the
    ''' number after the prefix in column 0 is within outputCount or inputCount; otherwise Nothing
    ''' is returned. Rows for any other group box always get a control.
    ''' </summary>
    Private Function Create_MaskedControl_FirstTime(ByVal tmpRow As DataRow) As Control

        If InStr(CStr(tmpRow.Item(13)), "GrpBx_Output_Labels") <> 0 Then
            ' Substring(11, Length - 11) takes everything after the first 11 characters, e.g. a
            ' 13-character name ending "12" gives index 12. A shorter name or non-numeric tail
            ' throws.
            Dim index As Integer = CInt(tmpRow.Item(0).ToString().Substring(11, tmpRow.Item(0).ToString().Length - 11))
            ' The bound is inclusive: with outputCount = 4, index 4 is built and index 5 returns
            ' Nothing.
            If index <= outputCount Then

                Dim tmpTextBox As New DK_MultiControls.DK_MaskedBoxControl

                With tmpTextBox
                    .Name = CStr(tmpRow.Item(7))
                    .ParameterName = CStr(tmpRow.Item(4))

                    .Left = CInt(tmpRow.Item(14))
                    .Top = CInt(tmpRow.Item(15))

                    .ChangeMask = CStr(tmpRow.Item(18))

                    .BackColor = Color.White
                    .UpdateControl()
                End With
                Return tmpTextBox
            End If


        ElseIf (InStr(CStr(tmpRow.Item(13)), "GrpBx_Input_Labels") <> 0) Then
            ' Same as the output case but skips 10 characters, so the input names carry a prefix
            ' one character shorter.
            Dim index As Integer = CInt(tmpRow.Item(0).ToString().Substring(10, tmpRow.Item(0).ToString().Length - 10))
            If index <= inputCount Then

                Dim tmpTextBox As New DK_MultiControls.DK_MaskedBoxControl

                With tmpTextBox
                    .Name = CStr(tmpRow.Item(7))
                    .ParameterName = CStr(tmpRow.Item(4))

                    .Left = CInt(tmpRow.Item(14))
                    .Top = CInt(tmpRow.Item(15))

                    .ChangeMask = CStr(tmpRow.Item(18))

                    .BackColor = Color.White
                    .UpdateControl()

                End With
                Return tmpTextBox
            End If
        Else

            Dim tmpTextBox As New DK_MultiControls.DK_MaskedBoxControl

            With tmpTextBox
                .Name = CStr(tmpRow.Item(7))
                .ParameterName = CStr(tmpRow.Item(4))

                .Left = CInt(tmpRow.Item(14))
                .Top = CInt(tmpRow.Item(15))

                .ChangeMask = CStr(tmpRow.Item(18))

                .BackColor = Color.White
                .UpdateControl()
            End With
            Return tmpTextBox
        End If

        ' Reached only when an output or input index is above its count.
        Return Nothing
    End Function

    Private Function Create_IPSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpTextBox As New DK_MultiControls.DK_IPSelectControl
        With tmpTextBox
            .Name = CStr(tmpRow.Item(7))
            .ParameterName = CStr(tmpRow.Item(4))
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .IPasString = CStr(tmpRow.Item(18))
            .BackColor = Color.White
            .UpdateAll()
        End With

        Return tmpTextBox
    End Function

#End Region

    ''' <summary>
    ''' Writes MBRegisterDataVar through SetMBVars and Glb_WriteSingleRegister, then returns 1 only
    ''' when the write status is 1. It returns 0 on any other status or on an exception.
    ''' </summary>
    Private Function UnLockDevCnfgRdPassWord() As Byte

        Try
            Dim tmpWriteStatus As Byte = 0

            MBRegisterDataVar = 3282
            SetMBVars(&H4000, &H1, &H1)

            tmpWriteStatus = Glb_WriteSingleRegister()

            ' The 100 ms pause happens after every write, whether it succeeded or not, and blocks
            ' the calling thread.
            Threading.Thread.Sleep(100)

            If (tmpWriteStatus = &H1) Then
                Return &H1
            Else
                Return &H0
            End If
        Catch ex As Exception
            ' The error message is shown only when DebugModeOn is non-zero; the result is 0 either
            ' way.
            If DebugModeOn = 0 Then
            Else
                MsgBox("UnLockDevCnfgRdPassWord() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If
            Return &H0
        End Try

    End Function

#Region "Find Device"

    ''' <summary>
    ''' Reads three holding registers into MBRdRegBuf, copies them to DevTypInfo, and builds the
    ''' identity text shown on TlStrpLbl1_DeviceID. It returns "Device Not Found" when the read does
    ''' not return 1 or the inner block throws, and "" when the outer block throws.
    ''' </summary>
    Public Function FindDevice() As String

        Try
            Dim NewDevice As String = ""
            Dim tmpNumb As Double

            'Find Device Type.
            SetMBVars(20603, 3, &H1)

            If (Glb_ReadHoldingRegister() = 1) Then

                Try

                    DevTypInfo(0) = MBRdRegBuf(0)
                    DevTypInfo(1) = MBRdRegBuf(1)
                    DevTypInfo(2) = MBRdRegBuf(2)

                    ' The device name is fixed text; the registers only supply the version
                    ' numbers, so any successful read yields text containing "DPR400".
                    NewDevice = "Device ID: DPR400"
                    ' The hardware value is printed as is with one decimal, e.g. 3 becomes "3.0".
                    ' InvariantCulture keeps "." as the separator on every system locale.
                    NewDevice += " - HW Ver: " & CStr(MBRdRegBuf(1).ToString("0.0", CultureInfo.InvariantCulture()))

                    tmpNumb = MBRdRegBuf(2)
                    ' The software value is stored in tenths, e.g. 12 becomes 1.2 and prints
                    ' "1.2".
                    tmpNumb = tmpNumb / 10

                    NewDevice += " - SW Ver: " & CStr(tmpNumb.ToString("0.0", CultureInfo.InvariantCulture()))

                Catch exc1 As Exception
                    NewDevice = "Device Not Found"
                End Try

            Else
                NewDevice = "Device Not Found"
            End If

            TlStrpLbl1_DeviceID.Text = NewDevice

            '================================================================================================================
            Return NewDevice
            '================================================================================================================

        Catch ex As Exception
            If (DebugModeOn) Then
                MsgBox(" FindDevice()  : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If
            ' An empty string contains no "DPR400", so the connect routines clear the buttons.
            Return ""
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Does nothing when workOfflineDKM411 is set. Connection type 1 is TCP, 2 is SCADA, 3 is USB
    ''' and 4 is serial; other values call no routine.
    ''' </summary>
    Public Sub Remote_Connect()

        If Not workOfflineDKM411 Then

            Select Case ConnectionDataPack.ConnectionType

                Case &H1 'TCP/IP
                    Remote_TCP_Connect()

                Case &H3 'USB

                    Remote_USB_Connect()

                Case &H2 'SCADA

                    Remote_SCADA_Connect()

                Case &H4 'Serial

                    Remote_Serial_Connect()

            End Select

            ' The routine just called sets FirstTimeDataReady when it runs its connected path.
            ' Clearing it here means the two read buttons are enabled once per connect.
            If ConnectStatus And ConnectionDataPack.CancelMonitoring Then

                If FirstTimeDataReady Then
                    Btn_RdFrmDev.Enabled = True
                    Btn_RdFrmFile.Enabled = True
                    FirstTimeDataReady = False
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Resets the request flags, identifies the device, and sets the buttons and connection icon
    ''' from the result; a disconnected state only clears them.
    ''' </summary>
    Private Sub Remote_TCP_Connect()

        Dim WorkStr As String

        ' The flags are set only when connected, unlike Remote_Serial_Connect, which sets them
        ' first in every case.
        If (ConnectStatus) Then 'Wait for user message

            RequestPending = False
            FirstTimeDataReady = True
            ' Copies the cancel-monitoring choice so it is fixed for this connection.
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            WorkStr = FindDevice()

            ' Buttons are enabled only when the FindDevice text contains "DPR400"; any other text,
            ' including "Device Not Found" or "", clears them.
            If InStr(WorkStr, "DPR400") <> 0 Then

                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                ' TCP and SCADA share icon index 1; USB uses 2 and serial uses 0.
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)

            Else

                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing

            End If

        Else

            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Follows the same steps and icon as Remote_TCP_Connect.
    ''' </summary>
    Private Sub Remote_SCADA_Connect()

        Dim WorkStr As String

        If (ConnectStatus) Then 'Wait for user message

            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            WorkStr = FindDevice()

            If InStr(WorkStr, "DPR400") <> 0 Then

                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)

            Else

                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing

            End If

        Else

            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Same steps as Remote_TCP_Connect with icon index 2, plus a final step that re-enables
    ''' BtMdTlStrpMnItm.
    ''' </summary>
    Private Sub Remote_USB_Connect()

        Dim WorkStr As String

        If (ConnectStatus) Then 'Wait for user message

            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            WorkStr = FindDevice()

            If InStr(WorkStr, "DPR400") <> 0 Then

                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(2)

            Else

                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing

            End If

        Else

            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing

        End If

        ' Runs after both branches, so it overrides the disable from ClrMainFrmBtn and from the
        ' success branch.
        BtMdTlStrpMnItm.Enabled = True

    End Sub

    Private Sub Remote_Serial_Connect()

        Dim WorkStr As String

        ' These flags are reset even when the connection is down, so a failed serial connect still
        ' sets FirstTimeDataReady.
        RequestPending = False
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

        If (ConnectStatus) Then 'Wait for user message

            WorkStr = FindDevice()

            ' This success branch leaves BtMdTlStrpMnItm as it was.
            If InStr(WorkStr, "DPR400") <> 0 Then

                SetMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)

            Else

                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else

            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Enables reading always, and writing only when DeviceIsWriteable. A false value does not
    ''' disable Btn_WrToDev; it keeps its earlier state.
    ''' </summary>
    Private Sub SetMainFrmBtn()

        Btn_RdFrmDev.Enabled = True

        If (DeviceIsWriteable) Then

            Btn_WrToDev.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Disables reading, writing and BtMdTlStrpMnItm, clears SimButEnb, and sets all three status
    ''' LEDs to image 0.
    ''' </summary>
    Private Sub ClrMainFrmBtn()

        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        BtMdTlStrpMnItm.Enabled = False

        SimButEnb = False

        TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)

    End Sub

    ''' <summary>
    ''' Does nothing when the timer is already stopped.
    ''' </summary>
    Public Sub Form_StopPollTimer()

        If PollingTimer.Enabled Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub

End Class
End Namespace
