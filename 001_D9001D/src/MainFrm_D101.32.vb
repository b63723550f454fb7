' Handles events on the configuration pages of the main form. Each weekly-schedule button checks
' or unchecks all 24 hourly entries of one day. The two mode radio buttons enable or disable the
' date and time pickers. The time-adjust button only raises request flags. The time-zone track bar
' and numeric box mirror each other with an offset of 12. Nearly every handler does nothing unless
' MBVariable.AllEvntEnb is true, so clearing that flag silences them. The file-read handler loads
' a fixed parameter file, refreshes every config page, then applies values from a user-chosen XML
' file to NumericUpDown controls.
Imports System.ComponentModel.TypeConverter

Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Folder that the XML open dialog starts in; it is replaced by the chosen file's folder only
    ''' after a successful read, and then saved to My.Settings.CnfgPrmPath.
    ''' </summary>
    Dim CnfgPrmPathStr As String

    ''' <summary>
    ''' Holds the time zone shifted by 12, so zone -5 sits at position 7 and zone 0 at position 12.
    ''' </summary>
    Friend WithEvents TrckBr_Cnfg_LclTmZn As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_LclTmZn As System.Windows.Forms.NumericUpDown
    Friend WithEvents RdBtn_Cnfg_MdUsrTm As System.Windows.Forms.RadioButton

#Region "Scheduling"
    ''' <summary>
    ''' Touches indices 0 to 23, so the day's list must hold at least 24 items or SetItemChecked
    ''' throws ArgumentOutOfRangeException; every day's On and Off button follows this same pattern.
    ''' </summary>
    Private Sub Btn_Schdl_TueAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_TueAllOff.Click

        If MBVariable.AllEvntEnb Then

            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, False)
            Next

        End If

    End Sub

    Private Sub Btn_Schdl_WedAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOn.Click

        If MBVariable.AllEvntEnb Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, True)
            Next
        End If

    End Sub

    Private Sub Btn_Schdl_WedAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_WedAllOff.Click

        If MBVariable.AllEvntEnb Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, False)
            Next
        End If

    End Sub

    Private Sub Btn_Schdl_ThuAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOn.Click

        If MBVariable.AllEvntEnb Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, True)
            Next
        End If

    End Sub

    Private Sub Btn_Schdl_ThuAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_ThuAllOff.Click

        If MBVariable.AllEvntEnb Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, False)
            Next
        End If

    End Sub

    Private Sub Btn_Schdl_FriAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOn.Click

        If MBVariable.AllEvntEnb Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, True)
            Next
        End If

    End Sub

    Private Sub Btn_Schdl_FriAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_FriAllOff.Click

        If MBVariable.AllEvntEnb Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, False)
            Next
        End If

    End Sub

    Private Sub Btn_Schdl_SatAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOn.Click

        If MBVariable.AllEvntEnb Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, True)
            Next
        End If

    End Sub

    Private Sub Btn_Schdl_SatAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SatAllOff.Click

        If MBVariable.AllEvntEnb Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, False)
            Next
        End If

    End Sub

    Private Sub Btn_Schdl_SunAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOn.Click

        If MBVariable.AllEvntEnb Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, True)
            Next
        End If

    End Sub

    Private Sub Btn_Schdl_SunAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schdl_SunAllOff.Click

        If MBVariable.AllEvntEnb Then
            For i As Integer = 0 To 23
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, False)
            Next
        End If

    End Sub
#End Region

    ''' <summary>
    ''' CheckedChanged fires both when a button is checked and when it is unchecked, so only the
    ''' newly checked button acts; the user-time handler below undoes this.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged

        If RdBtn_Cnfg_MdPcTm.Checked = True Then
            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False
        End If

    End Sub

    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged

        If RdBtn_Cnfg_MdUsrTm.Checked = True Then
            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Makes no exchange here; it only sets request type 9 as pending, together with the
    ''' fast-response flag, while events are enabled.
    ''' </summary>
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click

        If MBVariable.AllEvntEnb Then
            RequestType = 9
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If
    End Sub

    '----------------------------------------------------------------------------------
    'local time zone
    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged

        If MBVariable.AllEvntEnb Then
            ' Adds 12 to map the zone onto the track bar, e.g. -3 becomes 9; the numeric box range
            ' shifted by 12 must fit the track bar's Minimum and Maximum or the assignment throws.
            TrckBr_Cnfg_LclTmZn.Value = Convert.ToInt32(NumUpDwn_Cnfg_LclTmZn.Value + 12)
        End If

    End Sub

    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll

        If MBVariable.AllEvntEnb Then
            ' Scroll is raised only by user movement, not by setting Value in code. The
            ' ValueChanged handler above writes back the same track bar value, so the two controls
            ' cannot loop.
            NumUpDwn_Cnfg_LclTmZn.Value = TrckBr_Cnfg_LclTmZn.Value - 12
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If MBVariable.AllEvntEnb Then

        End If

    End Sub

    Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If MBVariable.AllEvntEnb Then

        End If

    End Sub


    ''' <summary>
    ''' Works in two stages: a fixed parameter file refreshes the pages, then an optional XML file
    ''' overrides individual numeric controls.
    ''' </summary>
    Private Sub ReadPBOFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim kvp As KeyValuePair(Of String, String)
        Dim FileInf As System.IO.FileInfo


        ' The parameter file is looked up with a fixed name beside the running executable, not in
        ' CnfgPrmPathStr.
        Dim ModuleStatusStr As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\Parameters_D101_ID001_090819.prm"


        ' Page refresh happens only when loading into MBVariable.MBRdRegBuf reports success; on
        ' failure the XML stage still runs.
        Dim Res As Boolean = PrmtrsLoadToPrm(ModuleStatusStr, MBVariable.MBRdRegBuf)

        If Res Then
            'Modbus Holding Register (ID = 003)
            GetDeviceCnfgAllFrmFile()

            'Initialise all Digital I/O configuration
            InitCnfgDigIO()
            ' The page setters run after the device config and digital I/O initialisation above,
            ' in this order.
            SetPageModuleConfig()
            SetPageGensConfig()
            SetPageMainsConfig()
            SetPageEngConfig()
            SetPageCommConfig()

        End If

        Dim DictPBO2 As New Dictionary(Of String, String)

        Dim PrmtrsLdFileDlg As New OpenFileDialog
        With PrmtrsLdFileDlg
            .Filter = "Xml Files (*.xml)|*.xml"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            ' Recorded before the dialog opens, so it changes even when the user cancels.
            FileSaveTime = Now()

            ' Cancelling skips the XML stage but keeps whatever the fixed-file stage already
            ' loaded.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim xd As New Xml.XmlDocument
                'open the data file for reading
                Using fs As New IO.FileStream(.FileName, IO.FileMode.Open, IO.FileAccess.Read)
                    xd.Load(fs)
                End Using

                Dim xlFeat As Xml.XmlNodeList = xd.GetElementsByTagName("Feature")      'Search for all the Feature nodes.

                ' Each Feature node is compared against every DictPBO entry; every Feature node
                ' must carry an id attribute, since a missing one makes Attributes.Item return
                ' Nothing.
                For i As Integer = 0 To xlFeat.Count - 1                               'loop through all the data in the xmlnodelist.

                    For Each kvp In DictPBO               'Get the data item with a Key corrosponding to the nodes id attribute.
                        If xlFeat(i).Attributes.Item("id").Value = kvp.Key Then

                            ' InStr is 1-based, so 1 means the control name begins with
                            ' "NumUpDwn", e.g. "NumUpDwn_Cnfg_LclTmZn" matches while
                            ' "TrckBr_Cnfg_LclTmZn" does not.
                            If InStr(kvp.Value, "NumUpDwn") = 1 Then

                                ' Searches all nested containers; First throws
                                ' InvalidOperationException when no control has that name.
                                Dim ctrl As Control = Me.Controls.Find(kvp.Value, True).First
                                Dim nud As NumericUpDown = CType(ctrl, NumericUpDown)
                                ' A non-numeric Value attribute throws InvalidCastException, and a
                                ' number outside the control's range throws
                                ' ArgumentOutOfRangeException. A successful set raises
                                ' ValueChanged, so linked handlers such as the time-zone sync run
                                ' when events are enabled.
                                nud.Value = CType(xlFeat(i).Attributes.Item("Value").Value, Integer)
                            End If

                        End If
                    Next

                Next

                ' The folder is remembered only after every node has been applied without error.
                FileInf = New System.IO.FileInfo(.FileName)
                CnfgPrmPathStr = FileInf.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr


                MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If


        End With

    End Sub

    ''' <summary>
    ''' Groups seven Integer settings; being Friend, it can be used from elsewhere in the assembly.
    ''' </summary>
    Friend Structure INDataPars
        Public InpFunc As Integer
        Public LatchTyp As Integer
        Public AlarmTyp As Integer
        Public SmplTyp As Integer
        Public ContcTyp As Integer
        Public SwtchTyp As Integer
        Public InpDly As Integer
    End Structure

    ''' <summary>
    ''' Groups nine Integer settings, one of them named UnUsed; being Private, it is visible only
    ''' inside this form.
    ''' </summary>
    Private Structure SndTypDataPars
        Public SndTyp As Integer
        Public UnUsed As Integer
        Public AlarmLvl As Integer
        Public AlarmHnd As Integer
        Public AlarmOpn As Integer
        Public LoAlrm As Integer
        Public LoWarn As Integer
        Public HiAlrm As Integer
        Public HiWarn As Integer
    End Structure
End Class
End Namespace
