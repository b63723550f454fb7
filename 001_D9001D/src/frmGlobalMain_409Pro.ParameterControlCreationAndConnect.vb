' Builds the form's parameter screen from data tables and handles connecting to and identifying a
' device. AddTabControls rebuilds the main panel: each DT_Tables row becomes a hidden TabControl
' with tab pages, AddExistingGroupBoxesToTabControl places DT_GroupBoxes rows on those pages, and
' AddExistingParameterControlsToTabControl fills each group box by dispatching
' DT_ParameterControls rows on their class name to a Create_ factory. Every created control is
' also recorded in ParameterControlsList. On the device side, Remote_Connect dispatches on the
' connection type, the TCP path identifies the device through FindDevice's register read, and the
' FirstTimeDataReady flag lets Remote_Connect enable the read buttons once after that.
Option Explicit On
Imports System.Windows.Forms
Imports System.ComponentModel
Imports DK_MultiControls
Namespace D9001D
Partial Public Class frmGlobalMain_409Pro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the tree with one parent node per row: column 1 is the parent text, column 2 the
    ''' child count and column 3 a comma-separated list of child texts. The list needs at least as
    ''' many entries as the count, e.g. count 2 with "A,B,C" adds only A and B. A count of 0 gives a
    ''' parent with no children, and a Nothing table leaves the tree empty because it was cleared
    ''' first.
    ''' </summary>
    Private Sub TreeviewLoadDataFromTable(ByVal dt As DataTable)
        TrVw_Configuration.Nodes.Clear()

        If Not (dt Is Nothing) Then
            For Each row As DataRow In dt.Rows
                Dim nd As New TreeNode()
                Dim separator As String() = row.Item(3).ToString.Split(",")
                nd.Text = row.Item(1)


                For i As Integer = 0 To row.Item(2) - 1
                    Dim sndnd As New TreeNode()
                    sndnd.Text = separator(i)
                    nd.Nodes.Add(sndnd)
                Next

                TrVw_Configuration.Nodes.Add(nd)
            Next
        End If
    End Sub


    Private Sub AddTabControls()
        ' Both the panel and the control list are cleared first, so calling this again rebuilds
        ' from the tables instead of adding duplicates beside the old controls.
        Pnl_Main.Controls.Clear()
        ParameterControlsList.Clear()

        Dim TabPageNames As String()
        Dim dr_tmp As DataRow = DT_Tables.NewRow

        For i = 0 To (DT_Tables.Rows.Count - 1)
            Dim TabControlTemp As New TabControl()
            dr_tmp = DT_Tables.Rows(i)
            ' Column 0 becomes the TabControl name, which AddExistingGroupBoxesToTabControl
            ' matches against column 1 of DT_GroupBoxes, so these names must agree.
            TabControlTemp.Name = dr_tmp.Item(0)
            TabControlTemp.Dock = DockStyle.Fill
            TabControlTemp.Visible = False
            TabPageNames = dr_tmp.Item(3).ToString().Split(",")

            ' Column 2 gives the page count and column 3 the comma-separated page titles, read by
            ' position.
            For j As Integer = 0 To dr_tmp.Item(2) - 1
                Dim TPTmp As New TabPage
                TPTmp.BackColor = Color.White
                TPTmp.AutoScroll = True
                TPTmp.Text = TabPageNames(j)
                TabControlTemp.TabPages.Add(TPTmp)
            Next

            ' A table row with no pages is skipped entirely, so its group boxes are never created.
            If dr_tmp.Item(2) > 0 Then
                ' Group boxes are attached before the TabControl joins the panel, so the whole
                ' tree is complete when it becomes part of the form.
                AddExistingGroupBoxesToTabControl(TabControlTemp)
                Pnl_Main.Controls.Add(TabControlTemp)
            End If
        Next

        ' Every control in the panel is a TabControl here because the panel was cleared and only
        ' TabControls were added. Only the first one is shown, and the rest stay hidden until
        ' other code makes them visible.
        For Each c As TabControl In Pnl_Main.Controls
            c.Visible = True
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' Creates each group box whose column 1 equals the TabControl's name, using columns 3 to 6 for
    ''' left, top, width and height and column 7 for the caption. Column 2 is a zero-based index
    ''' into the tab pages, so it must be below the page count built in AddTabControls.
    ''' </summary>
    Private Sub AddExistingGroupBoxesToTabControl(ByVal tbPage As TabControl)
        For Each dr_tmp1 As DataRow In DT_GroupBoxes.Rows
            If dr_tmp1.Item(1) = tbPage.Name.ToString Then
                Dim Grpbx As New GroupBox ' Create New groupbox from table values
                Grpbx.Name = dr_tmp1.Item(0)
                Grpbx.Text = dr_tmp1.Item(7)
                Grpbx.Width = dr_tmp1.Item(5)
                Grpbx.Height = dr_tmp1.Item(6)
                Grpbx.Left = dr_tmp1.Item(3)
                Grpbx.Top = dr_tmp1.Item(4)
                Grpbx.BackColor = Color.White
                Grpbx.Visible = True
                ' Parameter controls are filled in before the group box is put on its page, and
                ' their positions are relative to the group box.
                AddExistingParameterControlsToTabControl(Grpbx)
                tbPage.TabPages(CInt(dr_tmp1.Item(2))).Controls.Add(Grpbx)
            End If
        Next
    End Sub

    Private Sub AddExistingParameterControlsToTabControl(ByVal grpBx As GroupBox)
        For Each dr_param As DataRow In DT_ParameterControls.Rows
            ' Column 13 links a parameter row to its group box by name, and column 6 holds the
            ' class name that chooses the factory below.
            If dr_param.Item(13) = grpBx.Name.ToString Then
                Select Case dr_param.Item(6)
                    Case "ComboControl"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(dr_param))
                    Case "ComboBox"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboBoxControl_FirstTime(dr_param))
                    Case "NumericUpDown"
                        AddParameterControlToSelectedTab(grpBx, Create_NumericControl_FirstTime(dr_param))
                    Case "CheckBox"
                        AddParameterControlToSelectedTab(grpBx, Create_CheckBoxControl_FirstTime(dr_param))
                    Case "MaskedControl"
                        AddParameterControlToSelectedTab(grpBx, Create_MaskedControl_FirstTime(dr_param))
                    Case "IPSelectControl"
                        AddParameterControlToSelectedTab(grpBx, Create_IPSelectControl_FirstTime(dr_param))
                    Case "UserScreenSelection"
                        AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl_FirstTime(dr_param))
                    Case "InputController"
                        AddParameterControlToSelectedTab(grpBx, Create_ICSelectControl_FirstTime(dr_param))
                    Case "Label"
                        AddParameterControlToSelectedTab(grpBx, Create_Label(dr_param))
                    Case "ComboControlTemp"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime_Temp(dr_param))
                    Case "UserScreenSelection124"
                        AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl124_FirstTime(dr_param))
                    Case "DataGridView"
                        AddParameterControlToSelectedTab(grpBx, Create_DGVControl_FirstTime(dr_param))
                    Case Else
                        ' An unknown class name is skipped, and later rows for this group box
                        ' are still created.
                        Continue For
                End Select
            End If
        Next
    End Sub


    ''' <summary>
    ''' Each control both goes into its group box and is appended to ParameterControlsList, which
    ''' AddTabControls clears, so the list matches what is on screen after a rebuild.
    ''' </summary>
    Private Sub AddParameterControlToSelectedTab(ByVal grpBx As GroupBox, ByVal cntrl As Control)
        grpBx.Controls.Add(cntrl)
        ParameterControlsList.Add(cntrl)
    End Sub

    '------------------------------------------------------------------------------------
    ' New Controls Add Functions
    '------------------------------------------------------------------------------------
    Private Function Create_ICSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim icSel_tmp As New DK_InputController411
        Dim separator As String() = tmpRow.Item(18).ToString.Split(",")
        With icSel_tmp
            .Name = tmpRow.Item(7)
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            .SetInputNo = tmpRow.Item(5)
            .InputFunctions = separator
            .BackColor = Color.White
        End With
        Return icSel_tmp
    End Function

    Private Function Create_USSSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim usSel_tmp As New DK_ScreenSelection
        Dim separator As String() = tmpRow.Item(18).ToString.Split(",")
        With usSel_tmp
            .Name = tmpRow.Item(7)
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            .ScreenVariables = separator
            .BackColor = Color.White
            ' The mask values are fixed in code and are the same for every control made by this
            ' factory, unlike the other properties, which come from the row.
            Dim Str_Mask_KR208_409_Pro() As UInt32 = {3892314111, 4294967229, 4294967295, 0, 384, &H40}
            .SetStringsMask = Str_Mask_KR208_409_Pro
        End With
        Return usSel_tmp
    End Function

    Private Function Create_USSSelectControl124_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim usSel_tmp As New DK_ScreenSelection_124
        Dim separator As String() = tmpRow.Item(18).ToString.Split(",")
        With usSel_tmp
            .Name = tmpRow.Item(7)
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            .ScreenVariables = separator
            .BackColor = Color.White
        End With
        Return usSel_tmp
    End Function

    Private Function Create_Label(ByVal tmpRow As DataRow) As Control
        Dim NewLabelTemp As New Label
        With NewLabelTemp
            .Name = tmpRow.Item(7)
            ' A label takes its visible text from column 4, the column the other factories use for
            ' the parameter name.
            .Text = tmpRow.Item(4)
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            ' Control.Update makes the label redraw any invalidated area at once.
            .Update()
        End With
        Return NewLabelTemp
    End Function

    Private Function Create_ComboControl_FirstTime_Temp(ByVal tmpRow As DataRow) As Control
        Dim CbTmp As New DK_ComboControl
        With CbTmp
            .Name = tmpRow.Item(7)
            .ParameterUnit = tmpRow.Item(5)
            ' The unit text "Cent" in the table is shown as "°C".
            If (.ParameterUnit = "Cent") Then
                .ParameterUnit = "°C"
            End If
            .ParameterName = tmpRow.Item(4)
            If (tmpRow.Item(3) = "UNSIGNED") Then
                .LowLimit = tmpRow.Item(8)
            Else
                ' For a signed row the stored low limit is shifted down by 65535. This variant has
                ' no CUInt, so the subtraction is late-bound on whatever type column 8 holds.
                .LowLimit = tmpRow.Item(8) - 65535
            End If

            .HighLimit = tmpRow.Item(9)
            .DefaultValue = tmpRow.Item(10)
            .DivideRatio = CDbl(tmpRow.Item(11))
            .IncrementValue = tmpRow.Item(12)

            .BackColor = Color.White
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            .UpdateAll()
        End With
        Return CbTmp
    End Function

    Private Function Create_DGVControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim DgvTmp As New DataGridView
        With DgvTmp
            .Name = tmpRow.Item(7)
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            ' Only the grid uses columns 16 and 17, for width and height; the other factories keep
            ' their controls' own size.
            .Width = tmpRow.Item(16)
            .Height = tmpRow.Item(17)
        End With
        Return DgvTmp
    End Function

    Private Function Create_ComboControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim CbTmp As New DK_ComboControl
        With CbTmp
            .Name = tmpRow.Item(7)
            .ParameterUnit = tmpRow.Item(5)
            If (.ParameterUnit = "Cent") Then
                .ParameterUnit = "°C"
            End If
            .ParameterName = tmpRow.Item(4)
            ' Any type text other than "UNSIGNED" counts as signed.
            If (tmpRow.Item(3) = "UNSIGNED") Then
                .LowLimit = tmpRow.Item(8)
            Else
                ' CUInt minus an Integer constant is computed as Long, so the result can go
                ' negative: a stored 65000 gives 65000 - 65535 = -535.
                .LowLimit = CUInt(tmpRow.Item(8)) - 65535
            End If

            .HighLimit = tmpRow.Item(9)
            .DefaultValue = tmpRow.Item(10)
            .DivideRatio = CDbl(tmpRow.Item(11))
            .IncrementValue = CInt(tmpRow.Item(12))

            .BackColor = Color.White
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            ' UpdateAll runs after every property is set, so it sees the final values from the
            ' row.
            .UpdateAll()
        End With
        Return CbTmp
    End Function

    Private Function Create_NumericControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim NmTmp As New DK_NumericUpDown
        With NmTmp
            .Name = tmpRow.Item(7)
            .ParameterUnit = tmpRow.Item(5)
            .ParameterName = tmpRow.Item(4)
            If (tmpRow.Item(3) = "UNSIGNED") Then
                .LowLimit = tmpRow.Item(8)
            Else
                ' Same signed handling as the combo control: a stored 65500 becomes 65500 - 65535
                ' = -35.
                .LowLimit = CUInt(tmpRow.Item(8)) - 65535
            End If

            .HighLimit = tmpRow.Item(9)
            .DefaultValue = tmpRow.Item(10)
            .DivideRatio = CDbl(tmpRow.Item(11))
            .IncrementValue = CInt(tmpRow.Item(12))
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            .BackColor = Color.White
            .UpdateControl()
        End With
        Return NmTmp
    End Function

    Private Function Create_ComboBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpCb As New DK_ComboBox
        Dim separator As String() = tmpRow.Item(18).ToString.Split(",")
        With tmpCb
            .Name = tmpRow.Item(7)
            .ParameterName = tmpRow.Item(4)
            ' The drop-down items come from column 18 split on commas, in table order.
            .UpdateList = separator
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            .BackColor = Color.White
            .UpdateAll()
        End With
        Return tmpCb
    End Function

    Private Function Create_CheckBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpCh As New DK_CheckBox
        With tmpCh
            .Name = tmpRow.Item(7)
            .ParameterName = tmpRow.Item(4)
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            .BackColor = Color.White
            .UpdateAll()
        End With
        Return tmpCh
    End Function

    Private Function Create_MaskedControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim MaskedBxCntrl As New DK_MaskedBoxControl
        With MaskedBxCntrl
            .Name = tmpRow.Item(7)
            .ParameterName = tmpRow.Item(4)
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            ' For this control column 18 holds a mask string, used whole and not split.
            .ChangeMask = tmpRow.Item(18)
            .BackColor = Color.White
            .UpdateControl()
        End With
        Return MaskedBxCntrl
    End Function

    Private Function Create_IPSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim IPSelTmp As New DK_IPSelectControl
        With IPSelTmp
            .Name = tmpRow.Item(7)
            .ParameterName = tmpRow.Item(4)
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            ' Column 18 holds the IP address as one string.
            .IPasString = tmpRow.Item(18)
            .BackColor = Color.White
            .UpdateAll()

        End With
        Return IPSelTmp
    End Function

    ''' <summary>
    ''' Writes one holding register and returns 1 only when the write reports 1; any other status or
    ''' an exception returns 0. MBRegisterDataVar has to be set before SetMBVars and the write call.
    ''' </summary>
    Private Function UnLockDevCnfgRdPassWord() As Byte
        Dim RtrnValue As Byte
        Dim State As Byte
        Try
            RtrnValue = 0
            MBRegisterDataVar = 3282
            SetMBVars(&H4000, 1, 1)
            State = Glb_WriteSingleRegister()
            ' Waits 100 ms after the write before returning, whatever the result.
            System.Threading.Thread.Sleep(100)
            If (State = 1) Then
                Return 1
            Else
                Return 0

            End If

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MsgBox("UnLockDevCnfgRdPassWord() : ---> " & ex.Message, _
                                               MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try


    End Function

    ''' <summary>
    ''' Reads three holding registers starting at &amp;H516A, copies them into DevTypInfo, and
    ''' returns a text of device ID, hardware version and software version. The same text goes to
    ''' the status label. A failed read gives "Device Not Found", while an exception in the outer
    ''' block returns an empty string and leaves the label unchanged.
    ''' </summary>
    Public Function FindDevice() As String

        Try
            Dim DevTypeString As String = ""
            Dim n1, n2 As Double
            '-------------------------------------------------------------------
            '   Search Device Type
            '-------------------------------------------------------------------
            SetMBVars(&H516A, 3, 1)

            If (Glb_ReadHoldingRegister() = 1) Then
                Try
                    DevTypInfo(0) = MBRdRegBuf(0)
                    DevTypInfo(1) = MBRdRegBuf(1)
                    DevTypInfo(2) = MBRdRegBuf(2)

                    ' The ID is printed as four uppercase hex digits, e.g. a register of &HD409
                    ' gives "Device ID: D409". Remote_TCP_Connect searches this text.
                    DevTypeString = "Device ID: " & MBRdRegBuf(0).ToString("X4")
                    ' Invariant culture keeps a dot as the decimal separator on any locale; the
                    ' hardware value is shown as-is, e.g. 5 prints as "5.0".
                    DevTypeString = DevTypeString & " - HW Ver: " & MBRdRegBuf(2).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                    n1 = MBRdRegBuf(1)
                    ' The software version is stored in tenths: a register of 23 prints as "2.3".
                    n2 = n1 / 10D
                    DevTypeString = DevTypeString & " - SW Ver: " & n2.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)

                Catch ex As Exception
                    DevTypeString = "Device Not Found"

                End Try
            Else
                DevTypeString = "Device Not Found"
            End If

            TlStrpLbl1_DeviceID.Text = DevTypeString
            FindDevice = DevTypeString
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MsgBox(" FindDevice()  : ---> " & ex.Message, _
                                               MsgBoxStyle.Information, MsgBxPrgTitleStr)
            FindDevice = ""
        End Try
    End Function

    ''' <summary>
    ''' Runs the connect routine for the selected connection type; a type not listed does nothing
    ''' here.
    ''' </summary>
    Public Sub Remote_Connect()

        Select Case ConnectionDataPack.ConnectionType
            Case ConnectionTypes.TCPIP
                Remote_TCP_Connect()

            Case ConnectionTypes.USB
                Remote_USB_Connect()

            Case ConnectionTypes.SCADA
                Remote_SCADA_Connect()

            Case ConnectionTypes.SERIAL
                Remote_Serial_Connect()
        End Select

        ' The read buttons are enabled only while connected, with monitoring cancelled and a
        ' connect routine having set FirstTimeDataReady. Clearing the flag keeps later calls from
        ' enabling them again until the next successful connect.
        If (ConnectStatus And ConnectionDataPack.CancelMonitoring) Then

            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True

                FirstTimeDataReady = False
            End If

        End If


    End Sub

    Private Sub Remote_TCP_Connect()

        ' ConnectStatus is read as it stands when this runs.
        If (ConnectStatus) Then
            RequestPending = False
            ' FirstTimeDataReady is set whenever the link is up, even if the device check below
            ' fails, so Remote_Connect can still enable the read buttons.
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            Dim tmpStr As String = FindDevice()
            ' The main buttons are enabled only when the identification text contains "D409";
            ' "Device Not Found" and an empty result both take the Else branch.
            If (InStr(tmpStr, "D409") <> 0) Then
                Call SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                ' Connection type image 1 is shown only for a recognised device; every other path
                ' clears the image.
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                Call ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If

        Else

            Call ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

End Class
End Namespace
