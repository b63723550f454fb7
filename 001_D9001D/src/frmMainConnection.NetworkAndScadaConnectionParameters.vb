Imports D9001D.MainControlModule

Namespace D9001D
Partial Public Class frmMainConnection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Type 1 uses a fixed 3000 ms timeout and 5 repeats, with the rest taken from the TCP
    ''' controls; IPAdrrHostName and uniqIDText are not touched, so they keep whatever the shared
    ''' structure already held.
    ''' </summary>
    Private Sub GetTCPIPInfoSetConnParams()
        Try
            _ConnectionStructure.ConnectionType = 1

            _ConnectionStructure.ModBusAddr = NumUpDwn_DevID_Tcp.Value

            _ConnectionStructure.ScanInterval = NumUpDwn_ScnInterval_Tcp.Value

            _ConnectionStructure.Timeout = 3000

            _ConnectionStructure.MaxRepeat = 5

            _ConnectionStructure.TCPIPAddr = TxtBx_ConMngr_MbIpAdr.Text()

            _ConnectionStructure.ModBusPort = NumUpDwn_MBPort.Value

            _ConnectionStructure.PackageDelay = NumUpDwn_NetworkDly_Tcp.Value


        Catch ex As Exception

            If (debugEnable = True) Then
                MessageBox.Show("frmMainConnection/GetTCPIPInfoSetConnParams()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)


            End If

        End Try
    End Sub

    Private Sub GetScadaInfoSetConnParams()
        Try
            _ConnectionStructure.ConnectionType = 2
            _ConnectionStructure.ModBusAddr = Me.NmUpDown_DevID_Scada.Value
            _ConnectionStructure.ScanInterval = Me.NumUpDwn_ScanInterval_Scada.Value
            _ConnectionStructure.Timeout = 5000
            _ConnectionStructure.MaxRepeat = 5
            _ConnectionStructure.TCPIPAddr = "127.0.0.1"
            _ConnectionStructure.ModBusPort = 502
            ''------------------- For Web Scada App-------------------
            If (RdBtn_WebScada.Checked = True) Then
                ' Non-empty host text is resolved through FindIpAddressFromHost while the raw text
                ' is kept as IPAdrrHostName; empty text falls back to loopback with "-" as the
                ' host name.
                If Not (Me.Txt_ScadaIPAddr.Text = "") Then
                    _ConnectionStructure.TCPIPAddr = FindIpAddressFromHost(Me.Txt_ScadaIPAddr.Text)
                    _ConnectionStructure.IPAdrrHostName = Me.Txt_ScadaIPAddr.Text

                Else
                    _ConnectionStructure.TCPIPAddr = "127.0.0.1"
                    _ConnectionStructure.IPAdrrHostName = "-"

                End If

                ' Only an ID of exactly 24 characters is used: genByteArrayFromString is asked for
                ' 12 bytes from it, stored in the shared uniqueIDBuffer. Any other length records
                ' "-" and leaves uniqueIDBuffer unchanged.
                If (Me.Txt_ScadaUniqID.Text.Length <> 24) Then
                    _ConnectionStructure.uniqIDText = "-"

                Else
                    uniqueIDBuffer = genByteArrayFromString(Me.Txt_ScadaUniqID.Text, 12)
                    _ConnectionStructure.uniqIDText = Me.Txt_ScadaUniqID.Text

                End If
                ' The port from NumericUpDown3 replaces the 502 default only in the web SCADA
                ' case.
                _ConnectionStructure.ModBusPort = CInt(NumericUpDown3.Value)

            End If


        Catch ex As Exception

            If (debugEnable = True) Then
                MessageBox.Show("frmMainConnection/GetScadaInfoSetConnParams()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End Try
    End Sub

    ''' <summary>
    ''' Same steps as GetScadaInfoSetConnParams except that ConnectionType is set to 5.
    ''' </summary>
    Private Sub GetWebScadaInfoSetConnParams()
        Try

            _ConnectionStructure.ConnectionType = 5
            _ConnectionStructure.ModBusAddr = Me.NmUpDown_DevID_Scada.Value
            _ConnectionStructure.ScanInterval = Me.NumUpDwn_ScanInterval_Scada.Value
            _ConnectionStructure.Timeout = 5000
            _ConnectionStructure.MaxRepeat = 5
            _ConnectionStructure.TCPIPAddr = "127.0.0.1"
            _ConnectionStructure.ModBusPort = 502
            ''------------------- For Web Scada App-------------------
            If (RdBtn_WebScada.Checked = True) Then
                If Not (Me.Txt_ScadaIPAddr.Text = "") Then
                    _ConnectionStructure.TCPIPAddr = FindIpAddressFromHost(Me.Txt_ScadaIPAddr.Text)
                    _ConnectionStructure.IPAdrrHostName = Me.Txt_ScadaIPAddr.Text

                Else
                    _ConnectionStructure.TCPIPAddr = "127.0.0.1"
                    _ConnectionStructure.IPAdrrHostName = "-"

                End If

                If (Me.Txt_ScadaUniqID.Text.Length <> 24) Then
                    _ConnectionStructure.uniqIDText = "-"

                Else
                    uniqueIDBuffer = genByteArrayFromString(Me.Txt_ScadaUniqID.Text, 12)
                    _ConnectionStructure.uniqIDText = Me.Txt_ScadaUniqID.Text

                End If
                _ConnectionStructure.ModBusPort = CInt(NumericUpDown3.Value)

            End If


        Catch ex As Exception

            If (debugEnable = True) Then
                MessageBox.Show("frmMainConnection/GetWebScadaInfoSetConnParams()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End Try
    End Sub

    ''' <summary>
    ''' Has no Handles clause; it acts only when a current cell exists in a row other than the
    ''' first, because row index 0 is excluded.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim curRowIdx As Integer
        If (Me.DtGridVw_ConnList.CurrentCell IsNot Nothing) Then
            curRowIdx = Me.DtGridVw_ConnList.CurrentCell.RowIndex

            If (curRowIdx > 0) Then

                ' Passes the type already held in _ConnectionStructure, so the current form values
                ' are read back for that same kind of connection.
                Call GetConnInfoSetConnParams(_ConnectionStructure.ConnectionType)

                Dim newName As String = ""

                newName = InputBox("", languageDict("ConnName"), Me.DtGridVw_ConnList.CurrentCell.Value.ToString())
                ' InputBox returns an empty string on Cancel, so cancelling or clearing the name
                ' aborts before the update and also skips the caption reset below.
                If (newName = "" Or newName = Nothing) Then
                    Return
                End If
                Call UpdateSpecConn(_ConnectionStructure, curRowIdx, newName)
                ' The grid is refilled from GetConnNameList so the renamed entry shows.
                Call FillConnDtGrid(GetConnNameList)

            End If
            Me.Btn_SaveConnInfo.Text = "Save Connection"
        End If

    End Sub
End Class
End Namespace
