' Loads persisted user settings into form fields and maps selections in the main tree view to
' tabs. InitUsrSettings reads My.Settings, forces out-of-range values back to defaults, writes
' those corrections back into My.Settings, and then pushes the chart scales into
' SetScale_THD_Graph and SetScale_Scope_Graph. Selecting a node in TrVw_MainScd goes through
' RefreshTrVwScd. That method picks the matching tab and sets LcdRdDataEnb, which is true only
' while the first node is selected.
Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region " ------------------------ Variable ----------------------------- "
    ''' <summary>
    ''' Holds the THD chart scale loaded by InitUsrSettings, always within 10 to 100 after that
    ''' call.
    ''' </summary>
    Dim THDChrtSclIx As Integer
    ''' <summary>
    ''' Holds the scope chart scale, kept within 1 to 5 by InitUsrSettings.
    ''' </summary>
    Dim ScopeChrtSclIx As Integer

    ''' <summary>
    ''' This is the inverse of the stored password setting: it is False when the password is enabled
    ''' and True when it is disabled.
    ''' </summary>
    Public CnfgModeEnable As Boolean

    Public ConnectType As Integer
    Public PortName As String
    Public BaudSet As Integer
    Public ParitySet As Integer

    Public Const MBPollTimeMin As Integer = 100

    Dim EvntRcrdPathStr As String
    Dim CnfgPrmPathStr As String

    Dim LangFilePathStr As String

    ''' <summary>
    ''' InitUsrSettings writes indices 0 through 11, so this array must already hold at least twelve
    ''' elements when that method runs.
    ''' </summary>
    Public UsrPgPrmIxBuf() As Integer

    ''' <summary>
    ''' RefreshTrVwScd sets this to True only when the first root node of TrVw_MainScd is the
    ''' selected node.
    ''' </summary>
    Dim LcdRdDataEnb As Boolean
#End Region

#Region " ------------------------ Sub-Routine -------------------------- "
    ''' <summary>
    ''' Every step runs inside one Try, so an exception skips all later steps but keeps the
    ''' assignments already made. The error is then shown in a message box.
    ''' </summary>
    Private Sub InitUsrSettings()
        Try
            ' A stored password flag of True turns configuration mode off, and the two menu items
            ' are checked to match.
            If My.Settings.UsrSt_PassEnb = True Then
                EnableTlStrpMnItm.Checked = True
                DisableTlStrpMnItm.Checked = False
                CnfgModeEnable = False
            Else
                EnableTlStrpMnItm.Checked = False
                DisableTlStrpMnItm.Checked = True
                CnfgModeEnable = True
            End If

            ' --- Connection Type ---
            If My.Settings.ConType_UsrSet > 2 Then
                ' Only values above 2 are reset, so a stored 3 becomes 0 and is saved back before
                ' ConnectType copies it.
                My.Settings.ConType_UsrSet = 0
            End If
            ConnectType = My.Settings.ConType_UsrSet
            '------------------------- 

            ' --- Communication Serial    ---
            PortName = My.Settings.PortName_UsrSet
            BaudSet = My.Settings.BaudRt_UsrSet
            ParitySet = My.Settings.Parity_UsrSet

            ' Any scale outside 10 to 100 becomes 100. For example, a stored 5 or 150 is replaced
            ' by 100 before the chart is scaled.
            If My.Settings.THDSclIx_UsrSet < 10 Or My.Settings.THDSclIx_UsrSet > 100 Then
                My.Settings.THDSclIx_UsrSet = 100
            End If
            THDChrtSclIx = My.Settings.THDSclIx_UsrSet
            SetScale_THD_Graph(THDChrtSclIx)

            ' ---------------------------------
            If My.Settings.ScopeSclIx_UsrSet < 1 Or My.Settings.ScopeSclIx_UsrSet > 5 Then
                ' The scope scale is limited to 1 to 5 in the same way, so a stored 0 becomes 5.
                My.Settings.ScopeSclIx_UsrSet = 5
            End If
            ScopeChrtSclIx = My.Settings.ScopeSclIx_UsrSet
            SetScale_Scope_Graph(ScopeChrtSclIx)

            '-------------------------------------
            If My.Settings.EvntRcrdPath = "" Then
                ' An empty stored path falls back to the application's directory, and that path is
                ' written back so the setting is no longer empty.
                EvntRcrdPathStr = My.Application.Info.DirectoryPath
                My.Settings.EvntRcrdPath = EvntRcrdPathStr
            Else
                EvntRcrdPathStr = My.Settings.EvntRcrdPath
            End If

            If My.Settings.CnfgPrmPath = "" Then
                CnfgPrmPathStr = My.Application.Info.DirectoryPath
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            Else
                CnfgPrmPathStr = My.Settings.CnfgPrmPath
            End If

            If My.Settings.LangFilePathStr = "" Then
                ' The language folder defaults to a LangFilesForDevice subfolder of the
                ' application directory.
                LangFilePathStr = My.Application.Info.DirectoryPath & "\LangFilesForDevice"
                My.Settings.LangFilePathStr = LangFilePathStr
            Else
                LangFilePathStr = My.Settings.LangFilePathStr
            End If

            ' Each of the twelve stored indices is limited to the last valid index of
            ' ModBusRam.UsrPgPrmStr. For example, with 20 entries a stored 25 becomes 19. Only the
            ' upper bound is checked.
            If My.Settings.UsrPgPrmIx1 > ModBusRam.UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx1 = ModBusRam.UsrPgPrmStr.Length - 1
            End If
            UsrPgPrmIxBuf(0) = My.Settings.UsrPgPrmIx1

            If My.Settings.UsrPgPrmIx2 > ModBusRam.UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx2 = ModBusRam.UsrPgPrmStr.Length - 1
            End If
            UsrPgPrmIxBuf(1) = My.Settings.UsrPgPrmIx2

            If My.Settings.UsrPgPrmIx3 > ModBusRam.UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx3 = ModBusRam.UsrPgPrmStr.Length - 1
            End If
            UsrPgPrmIxBuf(2) = My.Settings.UsrPgPrmIx3

            If My.Settings.UsrPgPrmIx4 > ModBusRam.UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx4 = ModBusRam.UsrPgPrmStr.Length - 1
            End If
            UsrPgPrmIxBuf(3) = My.Settings.UsrPgPrmIx4

            If My.Settings.UsrPgPrmIx5 > ModBusRam.UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx5 = ModBusRam.UsrPgPrmStr.Length - 1
            End If
            UsrPgPrmIxBuf(4) = My.Settings.UsrPgPrmIx5

            If My.Settings.UsrPgPrmIx6 > ModBusRam.UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx6 = ModBusRam.UsrPgPrmStr.Length - 1
            End If
            UsrPgPrmIxBuf(5) = My.Settings.UsrPgPrmIx6

            If My.Settings.UsrPgPrmIx7 > ModBusRam.UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx7 = ModBusRam.UsrPgPrmStr.Length - 1
            End If
            UsrPgPrmIxBuf(6) = My.Settings.UsrPgPrmIx7

            If My.Settings.UsrPgPrmIx8 > ModBusRam.UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx8 = ModBusRam.UsrPgPrmStr.Length - 1
            End If
            UsrPgPrmIxBuf(7) = My.Settings.UsrPgPrmIx8

            If My.Settings.UsrPgPrmIx9 > ModBusRam.UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx9 = ModBusRam.UsrPgPrmStr.Length - 1
            End If
            UsrPgPrmIxBuf(8) = My.Settings.UsrPgPrmIx9

            If My.Settings.UsrPgPrmIx10 > ModBusRam.UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx10 = ModBusRam.UsrPgPrmStr.Length - 1
            End If
            UsrPgPrmIxBuf(9) = My.Settings.UsrPgPrmIx10

            If My.Settings.UsrPgPrmIx11 > ModBusRam.UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx11 = ModBusRam.UsrPgPrmStr.Length - 1
            End If
            UsrPgPrmIxBuf(10) = My.Settings.UsrPgPrmIx11

            If My.Settings.UsrPgPrmIx12 > ModBusRam.UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx12 = ModBusRam.UsrPgPrmStr.Length - 1
            End If
            UsrPgPrmIxBuf(11) = My.Settings.UsrPgPrmIx12
            ' ---------------------------------

        Catch ex As Exception
            MessageBox.Show(ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    Private Sub GetSwVersion()
        Try
            ' Appends the localized word and the major.minor.build numbers to the form caption,
            ' such as " 2.1.7" after the looked-up text. If the lookup or the formatting throws,
            ' the caption is left unchanged.
            Text += String.Format(languageDict("Version") & " {0}.{1}.{2}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)
        Catch ex As Exception
            ' Errors are reported only when MsgBxOnFlg is set; otherwise they are ignored
            ' silently.
            If MsgBxOnFlg Then
                MsgBox("GetSwVersion() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    Private Sub TrVw_MainScd_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_MainScd.AfterSelect
        ' Only the node's Name is passed on, so tab selection depends on node names rather than on
        ' node objects.
        RefreshTrVwScd(e.Node.Name)
    End Sub

    Private Sub TrVw_MainConfig_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_MainConfig.AfterSelect
        RefreshTrVwCnfg(e.Node.Name)
    End Sub


    ''' <summary>
    ''' Compares the name against root nodes 0 through 13 in order and selects the tab with the same
    ''' index, so root nodes and tabs must stay in the same order. A name that matches no root node,
    ''' such as a child node's name, leaves the current tab unchanged. With duplicate names, the
    ''' first matching case wins.
    ''' </summary>
    Private Sub RefreshTrVwScd(ByVal NdName As String)
        '----------------- 
        Select Case NdName
            '----------------
            Case TrVw_MainScd.Nodes(0).Name
                TbCntrl_AllViewScd.SelectTab(0)
                '-----------
            Case TrVw_MainScd.Nodes(1).Name
                TbCntrl_AllViewScd.SelectTab(1)
                '-----------
            Case TrVw_MainScd.Nodes(2).Name
                TbCntrl_AllViewScd.SelectTab(2)
                '-----------
            Case TrVw_MainScd.Nodes(3).Name
                TbCntrl_AllViewScd.SelectTab(3)
                '-----------
            Case TrVw_MainScd.Nodes(4).Name
                TbCntrl_AllViewScd.SelectTab(4)
                '-----------
            Case TrVw_MainScd.Nodes(5).Name
                TbCntrl_AllViewScd.SelectTab(5)
                '-----------
            Case TrVw_MainScd.Nodes(6).Name
                TbCntrl_AllViewScd.SelectTab(6)
                '-----------
            Case TrVw_MainScd.Nodes(7).Name
                TbCntrl_AllViewScd.SelectTab(7)
                '-----------
            Case TrVw_MainScd.Nodes(8).Name
                TbCntrl_AllViewScd.SelectTab(8)
                '-----------
            Case TrVw_MainScd.Nodes(9).Name
                TbCntrl_AllViewScd.SelectTab(9)
                '-----------
            Case TrVw_MainScd.Nodes(10).Name
                TbCntrl_AllViewScd.SelectTab(10)
                '-----------
            Case TrVw_MainScd.Nodes(11).Name
                TbCntrl_AllViewScd.SelectTab(11)
                '-----------
            Case TrVw_MainScd.Nodes(12).Name
                TbCntrl_AllViewScd.SelectTab(12)
                '-----------
            Case TrVw_MainScd.Nodes(13).Name
                TbCntrl_AllViewScd.SelectTab(13)
                '-----------
        End Select
        '-----------------
        If NdName = TrVw_MainScd.Nodes(0).Name Then           ' Show Selected Rel.Index Liquid Crystal Display = LCD
            ' Reading LCD data stays enabled only while root node 0 is selected. Any other
            ' selection, including an unmatched name, turns it off.
            LcdRdDataEnb = True
        Else
            LcdRdDataEnb = False
        End If
    End Sub

#End Region

End Class
End Namespace
