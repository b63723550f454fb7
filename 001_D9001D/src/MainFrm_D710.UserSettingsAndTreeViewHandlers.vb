' Loads the persisted user settings into form fields at startup, appends the program version to
' the window title, and routes Scada tree selections to tab pages. InitUsrSettings reads
' My.Settings and corrects out-of-range values by writing the clamped value back into My.Settings.
' It then hands the scale indexes to SetScale_THD_Graph and SetScale_Scope_Graph. Each AfterSelect
' handler passes the chosen node's Name to a refresh routine. RefreshTrVwScd maps that name to the
' tab with the same position and raises LcdRdDataEnb only for the first Scada node.
Imports System.IO
Imports System.ComponentModel
Imports System
Imports System.Drawing.Point
Imports MODBUS_Protocol_Const

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Comes from THDSclIx_UsrSet after InitUsrSettings clamps it to the range 10 to MBPollTimeMin.
    ''' </summary>
    Dim THDChrtSclIx As Int32
    ''' <summary>
    ''' Comes from ScopeSclIx_UsrSet after InitUsrSettings clamps it to the range 1 to 5.
    ''' </summary>
    Dim ScopeChrtSclIx As Int32
    ''' <summary>
    ''' Always the inverse of UsrSt_PassEnb, so turning the password on turns configuration mode
    ''' off.
    ''' </summary>
    Public CnfgModeEnable As Boolean
    Public ConnectType As Integer
    Public PortName As String
    Public BaudSet As Integer
    Public ParitySet As Integer

    ''' <summary>
    ''' Besides its own use, InitUsrSettings takes this value as both the upper bound and the reset
    ''' value of the THD scale index.
    ''' </summary>
    Public Const MBPollTimeMin As Integer = 100         ' Scan time in millisecond
    ' Log File path and names    
    Dim EvntRcrdPathStr As String
    Dim CnfgPrmPathStr As String
    Dim LangFilePathStr As String

    ''' <summary>
    ''' Holds twelve indexes into UsrPgPrmStr, filled in slots 0 through 11 from UsrPgPrmIx1 through
    ''' UsrPgPrmIx12. It must hold at least twelve elements before InitUsrSettings runs.
    ''' </summary>
    Public UsrPgPrmIxBuf() As Integer
    ''' <summary>
    ''' Set by RefreshTrVwScd. It is True only while the Scada tree's first node is the selection.
    ''' </summary>
    Dim LcdRdDataEnb As Boolean

    ' *************************************************************************** 
    ' * Init Usr Setting function :
    ' * Description : update usr setting variable 11/20/2013
    ' ***************************************************************************
    Private Sub InitUsrSettings()
        ' An exception stops the remaining steps and shows its message. Corrections already
        ' written to My.Settings stay in place, and the later fields keep their earlier values.
        Try

            ' The two menu items are kept mutually exclusive so that exactly one shows as checked.
            If My.Settings.UsrSt_PassEnb = True Then
                EnableTlStrpMnItm.Checked = True
                DisableTlStrpMnItm.Checked = False
                CnfgModeEnable = False
            Else
                EnableTlStrpMnItm.Checked = False
                DisableTlStrpMnItm.Checked = True
                CnfgModeEnable = True
            End If

            ' Only values above 2 are corrected, and they fall back to 0. Values 0, 1 and 2 pass
            ' through unchanged.
            If My.Settings.ConType_UsrSet > 2 Then
                My.Settings.ConType_UsrSet = 0
            End If

            ConnectType = My.Settings.ConType_UsrSet
            PortName = My.Settings.PortName_UsrSet
            BaudSet = My.Settings.BaudRt_UsrSet
            ParitySet = My.Settings.Parity_UsrSet

            ' For example, a stored 5 or 250 becomes 100, while a stored 40 is kept.
            If (My.Settings.THDSclIx_UsrSet < 10 Or My.Settings.THDSclIx_UsrSet > MBPollTimeMin) Then
                My.Settings.THDSclIx_UsrSet = MBPollTimeMin
            End If

            THDChrtSclIx = My.Settings.THDSclIx_UsrSet
            SetScale_THD_Graph(THDChrtSclIx)

            ' For example, a stored 0 or 9 becomes 5, while a stored 3 is kept.
            If (My.Settings.ScopeSclIx_UsrSet < 1 Or My.Settings.ScopeSclIx_UsrSet > 5) Then
                My.Settings.ScopeSclIx_UsrSet = 5
            End If
            ScopeChrtSclIx = My.Settings.ScopeSclIx_UsrSet
            SetScale_Scope_Graph(ScopeChrtSclIx)

            ' Update Event record file location
            If (My.Settings.EvntRcrdPath = "") Then
                ' In VB, comparing a Nothing string with "" gives True, so an unset path also
                ' lands here and defaults to the program's folder.
                EvntRcrdPathStr = My.Application.Info.DirectoryPath
                My.Settings.EvntRcrdPath = EvntRcrdPathStr
            Else
                EvntRcrdPathStr = My.Settings.EvntRcrdPath
            End If

            ' Update Config parameter file location     
            If (My.Settings.CnfgPrmPath = "") Then
                CnfgPrmPathStr = My.Application.Info.DirectoryPath
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            Else
                CnfgPrmPathStr = My.Settings.CnfgPrmPath
            End If

            ' Update language file location      
            If (My.Settings.LangFilePathStr = "") Then
                ' The default language folder is a LangFilesForDevice subfolder of the program
                ' directory. That default is saved back into the settings, so later runs take the
                ' Else branch.
                LangFilePathStr = My.Application.Info.DirectoryPath + "\LangFilesForDevice"
                My.Settings.LangFilePathStr = LangFilePathStr
            Else
                LangFilePathStr = My.Settings.LangFilePathStr
            End If

            ' Only the upper bound is enforced. For example, if UsrPgPrmStr has 20 entries, a
            ' stored 25 becomes 19. A negative value is not corrected.
            If My.Settings.UsrPgPrmIx1 > UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx1 = UsrPgPrmStr.Length - 1
            End If

            UsrPgPrmIxBuf(0) = My.Settings.UsrPgPrmIx1

            If My.Settings.UsrPgPrmIx2 > UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx2 = UsrPgPrmStr.Length - 1
            End If

            UsrPgPrmIxBuf(1) = My.Settings.UsrPgPrmIx2

            If My.Settings.UsrPgPrmIx3 > UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx3 = UsrPgPrmStr.Length - 1
            End If

            UsrPgPrmIxBuf(2) = My.Settings.UsrPgPrmIx3

            If My.Settings.UsrPgPrmIx4 > UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx4 = UsrPgPrmStr.Length - 1
            End If

            UsrPgPrmIxBuf(3) = My.Settings.UsrPgPrmIx4

            If My.Settings.UsrPgPrmIx5 > UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx5 = UsrPgPrmStr.Length - 1
            End If

            UsrPgPrmIxBuf(4) = My.Settings.UsrPgPrmIx5

            If My.Settings.UsrPgPrmIx6 > UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx6 = UsrPgPrmStr.Length - 1
            End If

            UsrPgPrmIxBuf(5) = My.Settings.UsrPgPrmIx6

            If My.Settings.UsrPgPrmIx7 > UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx7 = UsrPgPrmStr.Length - 1
            End If

            UsrPgPrmIxBuf(6) = My.Settings.UsrPgPrmIx7

            If My.Settings.UsrPgPrmIx8 > UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx8 = UsrPgPrmStr.Length - 1
            End If

            UsrPgPrmIxBuf(7) = My.Settings.UsrPgPrmIx8

            If My.Settings.UsrPgPrmIx9 > UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx9 = UsrPgPrmStr.Length - 1
            End If

            UsrPgPrmIxBuf(8) = My.Settings.UsrPgPrmIx9

            If My.Settings.UsrPgPrmIx10 > UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx10 = UsrPgPrmStr.Length - 1
            End If

            UsrPgPrmIxBuf(9) = My.Settings.UsrPgPrmIx10

            If My.Settings.UsrPgPrmIx11 > UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx11 = UsrPgPrmStr.Length - 1
            End If

            UsrPgPrmIxBuf(10) = My.Settings.UsrPgPrmIx11

            If My.Settings.UsrPgPrmIx12 > UsrPgPrmStr.Length - 1 Then
                My.Settings.UsrPgPrmIx12 = UsrPgPrmStr.Length - 1
            End If

            UsrPgPrmIxBuf(11) = My.Settings.UsrPgPrmIx12

        Catch ex As Exception
            ' Every failure in this routine is reported to the user, unlike GetSwVersion, which
            ' reports only when debugging is on.
            MessageBox.Show(ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' Get software version  
    Private Sub GetSwVersion()

        Try
            ' The version is appended, not assigned, so each call adds it to the title again. For
            ' version 1.2.3 the title gains the localized "Version" text followed by " 1.2.3". The
            ' revision part is left out.
            Me.Text = Me.Text + String.Format(languageDict("Version") + " {0}.{1}.{2}",
                        My.Application.Info.Version.Major,
                        My.Application.Info.Version.Minor,
                        My.Application.Info.Version.Build)

        Catch ex As Exception
            ' Failures are shown only when DgbFlg is set. Otherwise they are silently ignored and
            ' the title stays as it was.
            If DgbFlg = True Then
                MsgBox("GetSwVersion() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ' *************************************************************************** 
    ' * Name: TrVw_MainScd_AfterSelect
    ' * Description : Update Scada Tab view from list   
    ' ***************************************************************************
    Private Sub TrVw_MainScd_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_MainScd.AfterSelect

        ' Selection is matched by the node's Name, not its position, so top-level node names need
        ' to be distinct for the right tab to open.
        RefreshTrVwScd(e.Node.Name)

    End Sub

    ' *************************************************************************** 
    ' * Name: TrVw_MainConfig_AfterSelect
    ' * Description : Update Config Tab view from list   
    ' ***************************************************************************

    Private Sub TrVw_MainConfig_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_MainConfig.AfterSelect
        ' Hands the node's Name to RefreshTrVwCnfg in the same way the Scada handler does.
        RefreshTrVwCnfg(e.Node.Name)
    End Sub

    ' *************************************************************************** 
    ' * Name: RefreshTrVwScd
    ' * Description : Update Scada Tab view from event   
    ' ***************************************************************************
    Private Sub RefreshTrVwScd(ByVal NdName As String)

        ' Top-level node k opens tab k, so the tree order must match the tab order. Cases are
        ' tried in order, and the first node whose Name matches wins. A name that matches no
        ' top-level node, such as a child node's, leaves the current tab unchanged. Reaching a
        ' case past the tree's node count raises an out-of-range error.
        Select Case NdName
            Case TrVw_MainScd.Nodes(0).Name
                TbCntrl_AllViewScd.SelectTab(0)

            Case TrVw_MainScd.Nodes(1).Name
                TbCntrl_AllViewScd.SelectTab(1)

            Case TrVw_MainScd.Nodes(2).Name
                TbCntrl_AllViewScd.SelectTab(2)

            Case TrVw_MainScd.Nodes(3).Name
                TbCntrl_AllViewScd.SelectTab(3)

            Case TrVw_MainScd.Nodes(4).Name
                TbCntrl_AllViewScd.SelectTab(4)

            Case TrVw_MainScd.Nodes(5).Name
                TbCntrl_AllViewScd.SelectTab(5)

            Case TrVw_MainScd.Nodes(6).Name
                TbCntrl_AllViewScd.SelectTab(6)

            Case TrVw_MainScd.Nodes(7).Name
                TbCntrl_AllViewScd.SelectTab(7)

            Case TrVw_MainScd.Nodes(8).Name
                TbCntrl_AllViewScd.SelectTab(8)

            Case TrVw_MainScd.Nodes(9).Name
                TbCntrl_AllViewScd.SelectTab(9)

            Case TrVw_MainScd.Nodes(10).Name
                TbCntrl_AllViewScd.SelectTab(10)

            Case TrVw_MainScd.Nodes(11).Name
                TbCntrl_AllViewScd.SelectTab(11)

            Case TrVw_MainScd.Nodes(12).Name
                TbCntrl_AllViewScd.SelectTab(12)

            Case TrVw_MainScd.Nodes(13).Name
                TbCntrl_AllViewScd.SelectTab(13)

        End Select

        ' This is evaluated even when no case above matched, so selecting a child node also clears
        ' the flag.
        If NdName = TrVw_MainScd.Nodes(0).Name Then
            LcdRdDataEnb = True
        Else
            LcdRdDataEnb = False
        End If

    End Sub

End Class
End Namespace
