' Loads saved device parameters for offline work, manages the saved connection list shown in
' DtGridVw_ConnList, and opens connections from it. WriteBufferFromFile picks a reader from the
' device type code, fills the matching shared buffer and sets either workOfflineD500 or
' workOfflineDKM411 from the reader's result. Grid clicks load a stored entry into
' _ConnectionStructure and the group boxes. A double click then goes on to ConnectDeviceAuto,
' which dispatches on ConnectionType and then calls CreateShowForms. Saving reads the current
' group box back into _ConnectionStructure through GetConnInfoSetConnParams. Row 0 of the grid
' stands for a new, unsaved connection, and row 0 is never edited in place or deleted.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Reflection


Namespace D9001D
Partial Public Class frmMainConnection
    Inherits System.Windows.Forms.Form

#Region "Subs for Read and Write to and from files"

    ''' <summary>
    ''' Select Case does not fall through, so each code runs only its own branch. A code that
    ''' matches no Case, or matches one of the empty Cases, reads nothing and leaves both offline
    ''' flags as they were.
    ''' </summary>
    Private Sub WriteBufferFromFile(ByVal devType As UInt16, ByVal fileNamePath As String)

        Select Case devType

            ' Every branch of this kind reads 2048 entries into MBRdRegBuf. A failed read clears
            ' workOfflineD500, so a stale True from an earlier file does not survive it.
            Case 55040, 55041, 54597, 55042

                If ReadPrmFromFile(fileNamePath, MBRdRegBuf, 2048) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 54528

                If ReadPrmFromFile(fileNamePath, MBRdRegBuf, 2048) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 54530, 54546

                If ReadPrmFromFile(fileNamePath, MBRdRegBuf, 2048) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 54016

                If ReadPrmFromFile(fileNamePath, MBRdRegBuf, 2048) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 54018

                If ReadPrmFromFile(fileNamePath, MBRdRegBuf, 2048) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 53762

                If ReadPrmFromFile(fileNamePath, MBRdRegBuf, 2048) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 54531

                If ReadPrmFromFile(fileNamePath, MBRdRegBuf, 2048) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 54533

                If ReadPrmFromFile(fileNamePath, MBRdRegBuf, 2048) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 54532

                If ReadPrmFromFile(fileNamePath, MBRdRegBuf, 2048) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 53760

                If ReadPrmFromFile(fileNamePath, MBRdRegBuf, 2048) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 53504

                If ReadPrmFromFile(fileNamePath, MBRdRegBuf, 2048) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            ' This code is the only MBRdRegBuf branch that reads 1024 entries instead of 2048.
            Case 53505

                If ReadPrmFromFile(fileNamePath, MBRdRegBuf, 1024) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 54529

                If ReadPrmFromFile(fileNamePath, MBRdRegBuf, 2048) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 54544, 54538, 54537, 2122

                If ReadPrmFromFile(fileNamePath, MBRdRegBuf, 2048) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 55056, 55057

                If ReadPrmFromFile(fileNamePath, MBRdRegBuf, 2048) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            ' This code is loaded by another form's loader into the byte buffer MBRdRegBuffByte,
            ' yet its result sets workOfflineDKM411.
            Case 53540

                If frmGlobalMain_124.PrmtrsLoadToPrm(fileNamePath, MBRdRegBuffByte) Then
                    workOfflineDKM411 = True
                Else
                    workOfflineDKM411 = False
                End If

            Case 54281

                If ReadPrmFromFileDKM411(fileNamePath, DK411_ConfigBufferOffline) Then
                    workOfflineDKM411 = True
                Else
                    workOfflineDKM411 = False
                End If

            ' This Case has no body: choosing it reads no file and changes no flag.
            Case 53776

            Case 54289, 56390

                If ReadPrmFromFileDKM411(fileNamePath, DK411_ConfigBufferOffline) Then
                    workOfflineDKM411 = True
                Else
                    workOfflineDKM411 = False
                End If

            ' Like 53540, this code uses another form's loader into MBRdRegBuffByte and reports
            ' through workOfflineDKM411.
            Case 56432

                If frmGlobalMain_DK70.PrmtrsLoadToPrm(fileNamePath, MBRdRegBuffByte) Then
                    workOfflineDKM411 = True
                Else
                    workOfflineDKM411 = False
                End If

            Case 54336

                If ReadPrmFromFileDKM440(fileNamePath, DK411_ConfigBufferOffline) Then
                    workOfflineDKM411 = True
                Else
                    workOfflineDKM411 = False
                End If

            Case 54273

                ' The flag set follows the reader, not the buffer: these types fill MBRdRegBuf but
                ' set workOfflineDKM411.
                If ReadPrmFromFileDPR400(fileNamePath, MBRdRegBuf) Then
                    workOfflineDKM411 = True
                Else
                    workOfflineDKM411 = False
                End If

            Case 54272

                If ReadPrmFromFileDPR400(fileNamePath, MBRdRegBuf) Then
                    workOfflineDKM411 = True
                Else
                    workOfflineDKM411 = False
                End If

            Case 54320

                If ReadPrmFromFileDKM430(fileNamePath, DK411_ConfigBufferOffline) Then
                    workOfflineDKM411 = True
                Else
                    workOfflineDKM411 = False
                End If

            ' Neither 54288 nor 54278 does anything, because an empty Case body does not continue
            ' into the 53557 branch below.
            Case 54288

            Case 54278

            Case 53557

                ' These codes use the reader without D series, with a count passed per code (25,
                ' 30, 30 or 800). The result goes to workOfflineD500.
                If ReadPrmFromFileWithoutDseries(fileNamePath, MBRdRegBuf, 25) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 53517

                If ReadPrmFromFileWithoutDseries(fileNamePath, MBRdRegBuf, 30) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 53845

                If ReadPrmFromFileWithoutDseries(fileNamePath, MBRdRegBuf, 30) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            Case 54352

                If ReadPrmFromFileWithoutDseries(fileNamePath, MBRdRegBuf, 800) Then
                    workOfflineD500 = True
                Else
                    workOfflineD500 = False
                End If

            ' Both codes fill the separate D650 byte buffer and report through workOfflineDKM411.
            Case 54864, 54816

                If ReadPrmFromFileD650(fileNamePath, MBRdRegBuffByteD650) Then
                    workOfflineDKM411 = True
                Else
                    workOfflineDKM411 = False
                End If

        End Select

    End Sub

#End Region

#Region "Subs for Main Form"

    ''' <summary>
    ''' Appends the application's major, minor and build numbers, with the localized "Version" word,
    ''' to the form title. Each call appends again, so calling it twice shows the version twice.
    ''' </summary>
    Private Sub GetSwVersion()
        Try

            Me.Text = Me.Text & String.Format(languageDict("Version") + " {0}.{1}.{2}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)

        Catch ex As Exception
            ' Errors, for example a missing "Version" key in languageDict, are shown only in
            ' DebugMode and are otherwise ignored.
            If DebugMode = True Then
                MsgBox("frmMainConnection/GetSwVersion() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

#Region "Functions for Connections"

    ''' <summary>
    ''' Turns a host name or URL into the first address that DNS returns, as text. There is no Try
    ''' here, so a failed lookup raises its exception to the caller. An empty AddressList makes
    ''' ips(0) throw as well.
    ''' </summary>
    Private Function FindIpAddressFromHost(ByVal hostString As String) As String
        Dim ipString As String
        Dim ipEntry As System.Net.IPHostEntry

        ' The host is stripped from a URL first, because GetHostEntry takes a name or address and
        ' not a URL.
        hostString = getHostName(hostString)

        ipEntry = System.Net.Dns.GetHostEntry(hostString)
        Dim ips() As System.Net.IPAddress = ipEntry.AddressList
        ipString = ips(0).ToString()

        FindIpAddressFromHost = ipString
    End Function

    ''' <summary>
    ''' For input starting with "http" (which also matches "https"), keeps the text after "://" up
    ''' to the next "/". A port written after the host is kept. Input that does not start with
    ''' "http", or has no "://", is returned unchanged. The StartsWith check is case sensitive.
    ''' </summary>
    Private Function getHostName(ByVal inputString As String) As String
        Dim start As Int32 = -1
        Dim outputString As String = inputString

        If inputString.StartsWith("http") Then
            start = inputString.IndexOf("://")
            If Not (start = -1) Then
                outputString = inputString.Substring(start + 3)
                start = outputString.IndexOf("/")
                If Not (start = -1) Then
                    outputString = outputString.Substring(0, start)
                End If
            End If

        End If

        getHostName = outputString
    End Function

    ''' <summary>
    ''' Parses lenOfArray bytes from pairs of hex characters. For example, "1A2B" with length 2
    ''' gives &amp;H1A and &amp;H2B. The input must hold at least 2 * lenOfArray characters, or
    ''' Substring throws. A non-hex pair makes Convert.ToInt32 throw.
    ''' </summary>
    Private Function genByteArrayFromString(ByVal inputString As String, ByVal lenOfArray As Int32) As Array
        Dim loopD, secondNibble As String
        Dim firstNibble As String
        Dim i As Int32

        Dim ByteArray(lenOfArray - 1) As Byte
        Dim bValue As Byte

        For i = 0 To lenOfArray - 1 'Loop to next byte from String
            loopD = ""
            firstNibble = inputString.Substring(i * 2, 1)
            secondNibble = inputString.Substring(i * 2 + 1, 1)
            loopD = inputString.Substring(i * 2, 1) & inputString.Substring(i * 2 + 1, 1)
            ' A two-digit hex value is at most 255, so narrowing it into a Byte fits.
            bValue = Convert.ToInt32(loopD, 16)

            ByteArray(i) = bValue
        Next

        genByteArrayFromString = ByteArray
    End Function

    ''' <summary>
    ''' Packs the byte array into 16-bit registers in MBWrRegBuf, then writes them as one
    ''' multi-register write. The return value is the result of Glb_WriteMultiRegister.
    ''' </summary>
    Private Function writeUniqID(ByVal bufferByteArray() As Byte) As Int32
        Dim writeUniqIDResult As Int32
        Dim uniqIdLen As Int32 = 0

        Dim iterator As Int32
        ' The count comes from uniqueIDBuffer, not from the argument. bufferByteArray must
        ' therefore hold at least 2 * (iterateMax + 1) bytes. For an even length L this writes L /
        ' 2 registers.
        Dim iterateMax As Int32 = uniqueIDBuffer.Length / 2 - 1

        For iterator = 0 To iterateMax
            ' Byte 2i+1 becomes the high half and byte 2i the low half. For example, bytes &H34
            ' and &H12 give register &H1234.
            MBWrRegBuf(iterator) = Convert.ToUInt16(Convert.ToUInt16(bufferByteArray(iterator * 2 + 1)) << 8) Or Convert.ToUInt16(bufferByteArray(iterator * 2))
        Next

        ' The register setup must come before the write, because Glb_WriteMultiRegister sends what
        ' SetMBVars configured. Any exception is swallowed, and the function then returns 0, the
        ' default value of writeUniqIDResult.
        Try
            SetMBVars(65526, 6, 1)
            writeUniqIDResult = Glb_WriteMultiRegister()
        Catch ex As Exception

        End Try

        uniqIdLen = writeUniqIDResult
        writeUniqID = uniqIdLen
    End Function

    Private Sub Txt_ScadaUniqID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Lets through only hex digits in either case, Backspace and "."; marking any other key
        ' Handled drops it. Pasted text does not pass through KeyPress, so it is not filtered
        ' here.
        If ((e.KeyChar < "0"c Or e.KeyChar > "9"c) And _
        (e.KeyChar < "A"c Or e.KeyChar > "F"c) And _
        (e.KeyChar < "a"c Or e.KeyChar > "f"c) And _
        e.KeyChar <> ControlChars.Back And _
        e.KeyChar <> "."c) Then
            e.Handled = True
        End If
    End Sub

#End Region

#Region "Button on Connecion list"

    ''' <summary>
    ''' Row 0 creates a new saved connection, and any other row renames and overwrites the entry at
    ''' that row. Both paths first refresh _ConnectionStructure from the group box for its current
    ''' ConnectionType.
    ''' </summary>
    Private Sub Btn_SaveConnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SaveConnInfo.Click
        Dim rowIndex As Int32
        Dim connName As String

        Try
            If DtGridVw_ConnList.CurrentCell IsNot Nothing Then
                rowIndex = DtGridVw_ConnList.CurrentCell.RowIndex

                If rowIndex = 0 Then
                    GetConnInfoSetConnParams(_ConnectionStructure.ConnectionType)
                    connName = ""
                    connName = InputBox("", languageDict("ConnName"), "")

                    ' InputBox returns an empty string on Cancel, so Cancel and an empty name both
                    ' stop here. This path and the other early exits skip the button text reset at
                    ' the end.
                    If (connName = "") Or (connName = Nothing) Then
                        Exit Sub
                    End If

                    ' Only a new entry is checked for a duplicate name. The edit path below passes
                    ' the row index and the name without this check.
                    If CheckConnNameExist(connName) = False Then
                        SaveSpecConn(_ConnectionStructure, False, connName)
                    Else
                        MessageBox.Show(connName + vbCrLf + languageDict("NotAccepted"), MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    ' The grid is rebuilt from the stored list, so row indexes after this call
                    ' follow the new list.
                    FillConnDtGrid(GetConnNameList)
                ElseIf rowIndex > 0 Then
                    GetConnInfoSetConnParams(_ConnectionStructure.ConnectionType)

                    Dim newConnName As String = ""

                    ' The current cell value is offered as the default, so pressing OK unchanged
                    ' keeps the old name.
                    newConnName = InputBox("", languageDict("ConnName"), DtGridVw_ConnList.CurrentCell.Value.ToString)

                    If (newConnName = "") Or (newConnName = Nothing) Then
                        Exit Sub
                    End If

                    UpdateSpecConn(_ConnectionStructure, rowIndex, newConnName)
                    FillConnDtGrid(GetConnNameList)
                End If

                Btn_SaveConnInfo.Text = "Save Connection"
            End If

        Catch ex As Exception
            If DebugMode = True Then
                MessageBox.Show("frmMainConnection/Btn_SaveConnInfo_Click()" + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region

#Region "DtGridVw_ConnList_Events"

    ''' <summary>
    ''' A RowIndex of -1 is the column header and is ignored. For a row, the stored entry is looked
    ''' up by the clicked cell's text, loaded into the matching group box, and connected at once.
    ''' </summary>
    Private Sub DtGridVw_ConnList_CellDoubleClick_1(ByVal sender As Object,
                                                    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DtGridVw_ConnList.CellDoubleClick
        If (e.RowIndex <> -1) Then

            MessageBox.Show(DtGridVw_ConnList.CurrentCell.Value.ToString)

            If GetSelectedConnStructure(_ConnectionStructure, DtGridVw_ConnList.CurrentCell.Value.ToString) Then
                ' Only types 1 to 4 fill a group box here. Type 2 further picks the Scada or
                ' WebScada box from SCDorWEBSCD being 0 or 1.
                Select Case _ConnectionStructure.ConnectionType
                    Case 4
                        LoadSerialGrpBxWithLastConn(_ConnectionStructure)
                    Case 1
                        LoadTCPIPGrpBxWithLastConn(_ConnectionStructure)
                    Case 3
                        LoadUSBGrpBxWithLastConn(_ConnectionStructure)
                    Case 2

                        If _ConnectionStructure.SCDorWEBSCD = 0 Then 'scada
                            LoadScadaGrpBxWithLastConn(_ConnectionStructure)
                        ElseIf _ConnectionStructure.SCDorWEBSCD = 1 Then 'Websdcada
                            LoadWebScadaGrpBxWithLastConn(_ConnectionStructure)
                        End If
                End Select

                CheckGrpBxWithConnType(_ConnectionStructure.ConnectionType, _ConnectionStructure.SCDorWEBSCD)
                ConnectDeviceAuto()
            End If

        End If
    End Sub

    ''' <summary>
    ''' CancelMonitoring is stored as the inverse of ChckBox_ScadaCancel. The connect routine is
    ''' then chosen by ConnectionType: 4 serial, 1 TCP/IP, 3 USB, 2 and 5 Scada_Connect.
    ''' </summary>
    Private Sub ConnectDeviceAuto()
        Try

            Dim Webscada As Boolean = False

            If RdBtn_WebScada.Checked = True Then Webscada = True

            If ChckBox_ScadaCancel.Checked Then
                _ConnectionStructure.CancelMonitoring = False
            Else
                _ConnectionStructure.CancelMonitoring = True
            End If

            Select Case _ConnectionStructure.ConnectionType
                Case 4
                    SerPortConnect()
                Case 1
                    TcpIpConnect()
                Case 3
                    UsbConnect()

                Case 2

                    ' A Scada_Connect failure leaves without CreateShowForms. A failure in the
                    ' other connect calls reaches the outer Catch, which also skips it.
                    Try
                        Scada_Connect()
                    Catch ex As Exception
                        Exit Sub
                    End Try

                Case 5

                    Try
                        Scada_Connect()
                    Catch ex As Exception
                        Exit Sub
                    End Try

            End Select

            ' A ConnectionType outside 1 to 5 makes no connection but still reaches
            ' CreateShowForms.
            CreateShowForms()

        Catch ex As Exception

            If DebugMode = True Then
                MessageBox.Show("frmMainConnection/ConnectDevice()" + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' HitTest gives -1 when the click is not on a row.
    ''' </summary>
    Private Sub DtGridVw_ConnList_MouseDown(ByVal sender As Object,
                                            ByVal e As System.Windows.Forms.MouseEventArgs) Handles DtGridVw_ConnList.MouseDown
        Dim hti As DataGridView.HitTestInfo = DtGridVw_ConnList.HitTest(e.X, e.Y)

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The context menu is offered only for rows 1 and up, so the new-connection row 0 can
            ' never be deleted from it. Selecting the row first gives the Delete handler its
            ' SelectedRows(0).
            If hti.RowIndex >= 1 Then
                DtGridVw_ConnList.ClearSelection()
                DtGridVw_ConnList.Rows(hti.RowIndex).Selected = True
                DtGridVw_ConnList.CurrentCell = DtGridVw_ConnList.Rows(hti.RowIndex).Cells(0)
                ContextMenuStripConnEdit.Show(DtGridVw_ConnList, e.Location)
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            If hti.RowIndex >= 0 Then


                ' The button label follows the same row-0 split that Btn_SaveConnInfo_Click uses
                ' to choose between save and edit.
                If hti.RowIndex = 0 Then
                    Btn_SaveConnInfo.Text = "Save Connection"
                Else
                    Btn_SaveConnInfo.Text = "Edit Connection"
                End If

                ' The entry is loaded by row index here, while the double click path loads it by
                ' name.
                LoadClickedConn(_ConnectionStructure, hti.RowIndex)

                Select Case _ConnectionStructure.ConnectionType
                    Case 4
                        LoadSerialGrpBxWithLastConn(_ConnectionStructure)
                    Case 1
                        LoadTCPIPGrpBxWithLastConn(_ConnectionStructure)
                    Case 3
                        LoadUSBGrpBxWithLastConn(_ConnectionStructure)
                    Case 2

                        If _ConnectionStructure.SCDorWEBSCD = 0 Then 'scada
                            LoadScadaGrpBxWithLastConn(_ConnectionStructure)
                        ElseIf _ConnectionStructure.SCDorWEBSCD = 1 Then 'Websdcada

                            LoadWebScadaGrpBxWithLastConn(_ConnectionStructure)
                        End If
                End Select

                CheckGrpBxWithConnType(_ConnectionStructure.ConnectionType, _ConnectionStructure.SCDorWEBSCD)


            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when no row is selected or the selection is row 0. Otherwise it removes the
    ''' first ConnInfo element whose Name equals the selected row's Col_ConnName.
    ''' </summary>
    Private Sub ToolStripMenuItemDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemDelete.Click
        If (DtGridVw_ConnList.SelectedRows.Count = 0) OrElse (DtGridVw_ConnList.SelectedRows(0).Index = 0) Then

        Else
            ' The file sits in a ConnConfig folder beside the executing assembly. Load and Save
            ' are outside any Try, so a missing or malformed file raises its exception from this
            ' handler.
            Dim directory As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
            Dim ConnConfigurationPath = directory & "\ConnConfig\ConnConfig.xml"
            Dim xmlConfigDocument As XmlDocument = New XmlDocument
            ' With XmlResolver set to Nothing, external resources that the file refers to are not
            ' fetched during Load.
            xmlConfigDocument.XmlResolver = Nothing

            xmlConfigDocument.Load(ConnConfigurationPath)

            ' SelectSingleNode from the document finds CONNECTION only as the root element. A
            ' different root leaves xnList Nothing, and then nothing happens apart from skipping
            ' the label reset.
            Dim xnList As XmlNode = xmlConfigDocument.SelectSingleNode("CONNECTION")
            Dim xnToDelete As XmlNode = Nothing

            If Not (xnList Is Nothing) Then
                Dim currentRow = DtGridVw_ConnList.SelectedRows(0)
                Dim connName As String = currentRow.Cells("Col_ConnName").Value.ToString

                For Each xn As XmlNode In xnList.ChildNodes


                    ' Children other than ConnInfo, and ConnInfo elements without a Name child,
                    ' are skipped.
                    If xn.Name <> "ConnInfo" Then Continue For

                    Dim xnSize = xn.SelectSingleNode("Name")

                    If Not (xnSize Is Nothing) Then
                        If xnSize.InnerText = connName Then
                            xnToDelete = xn
                            Exit For
                        End If
                    End If
                Next

                ' The file is saved and the grid refilled only when a match was found. If nothing
                ' matched, the file is left untouched.
                If Not (xnToDelete Is Nothing) Then
                    xnList.RemoveChild(xnToDelete)
                    xmlConfigDocument.Save(ConnConfigurationPath)
                    MessageBox.Show("Conn record is deleted.")
                    FillConnDtGrid(GetConnNameList)
                End If

                Btn_SaveConnInfo.Text = "Save Connection"
            End If
        End If
    End Sub

#End Region

#Region "Other Subs"

    ''' <summary>
    ''' Maps the type code to the reader for its group box: 1 TCP/IP, 2 Scada, 3 USB, 4 serial, 5
    ''' WebScada. Any other code reads nothing and leaves _ConnectionStructure as it is.
    ''' </summary>
    Private Sub GetConnInfoSetConnParams(ByVal idxConnType As Int32)

        Try
            Select Case idxConnType
                Case 1

                    GetTCPIPInfoSetConnParams()

                Case 2

                    GetScadaInfoSetConnParams()

                Case 3

                    GetUsbInfoSetConnParams()

                Case 4

                    GetSerialInfoSetConnParams()

                Case 5

                    GetWebScadaInfoSetConnParams()

            End Select

        Catch ex As Exception
            If DebugMode = True Then
                MessageBox.Show("frmMainConnection/GetConnInfoSetConnParams()" + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Copies the serial group box into _ConnectionStructure, with DataBits fixed at 8 and StopBits
    ''' at 1, and then saves the serial settings strings.
    ''' </summary>
    Private Sub GetSerialInfoSetConnParams()
        Try
            _ConnectionStructure.ConnectionType = 4
            _ConnectionStructure.ModBusAddr = NumUpDwn_DevID_Ser.Value
            _ConnectionStructure.ScanInterval = NumUpDwn_ScnInterval_Ser.Value
            _ConnectionStructure.Timeout = NumUpDwn_TimeOut_Ser.Value
            _ConnectionStructure.MaxRepeat = NumUpDwn_Repeat_Ser.Value
            ' A combo box with no selection gives Nothing. The later division by BaudRate then
            ' throws, and the Catch leaves the fields already assigned above in place.
            _ConnectionStructure.ComPort = CmbBx_ComPort.SelectedItem
            _ConnectionStructure.BaudRate = CmbBx_Baud.SelectedItem
            ' Parity is stored as the combo box position, so the order of the items in
            ' CmbBx_Parity decides the parity value.
            _ConnectionStructure.Parity = CmbBx_Parity.SelectedIndex
            _ConnectionStructure.DataBits = 8
            _ConnectionStructure.StopBits = 1

            If ChckBx_DTR.Checked = True Then
                _ConnectionStructure.DTR = True
            Else
                _ConnectionStructure.DTR = False
            End If


            If ChckBx_RTS.Checked = True Then
                _ConnectionStructure.RTS = True
            Else
                _ConnectionStructure.RTS = False
            End If

            ' OneBitTime is computed from the values just read from the form, counting one bit for
            ' any parity. Example: DataBits 8, StopBits 1, Parity 0 and BaudRate 9600 give
            ' 1000 * 10 / 9600, about 1.04.
            _ConnectionStructure.OneBitTime = 1000 * (_ConnectionStructure.DataBits + _ConnectionStructure.StopBits + If(_ConnectionStructure.Parity = 0, 0, 1) + 1) / _ConnectionStructure.BaudRate 'serial port settings

            ' This runs only if every step above succeeded, because any exception jumps to the
            ' Catch first.
            SaveSerStringSettings()

        Catch ex As Exception
            If DebugMode = True Then
                MessageBox.Show("frmMainConnection/GetSerialInfoSetConnParams()" + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Only the device ID and scan interval come from the form. Timeout, MaxRepeat and PackageDelay
    ''' are set to fixed values on every save of a USB connection.
    ''' </summary>
    Private Sub GetUsbInfoSetConnParams()
        Try
            _ConnectionStructure.ConnectionType = 3
            _ConnectionStructure.ModBusAddr = NumUpDwn_DevID_Usb.Value
            _ConnectionStructure.ScanInterval = NumUpDwn_ScnInterval_Usb.Value
            _ConnectionStructure.Timeout = 10000
            _ConnectionStructure.MaxRepeat = 5
            _ConnectionStructure.PackageDelay = 10000
        Catch ex As Exception
            If DebugMode = True Then
                MessageBox.Show("frmMainConnection/GetUsbInfoSetConnParams()" + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region

End Class
End Namespace
