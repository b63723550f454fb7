' Loads the fourth sender's stored configuration into its settings page, refreshes the
' converted-value labels of the four sender pages, and exports the event grid to a file. The read
' and write event buttons only raise shared request flags. EventWriteToFile stamps the shared
' FileSaveTime, then picks a CSV or a fixed-width text writer by the dialog's filter. Both writers
' put that stamp in their header lines. The text writer asks EvntWrFormatter for a column width
' and a ruler for each grid column name.
Imports System.IO
Imports D9001D.MainControlModule
Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region "DATA - Sender"
    ''' <summary>
    ''' Fills every control on the fourth sender page from CnfgSnd23Prm's Snd3 fields, so index 3 of
    ''' the shared tables belongs to this page. The steps run in order and share a single Try, so a
    ''' failure leaves every later control unchanged.
    ''' </summary>
    Private Sub SetPageSnd4Config()

        Dim i As Integer
        Dim SndPrm As UInt16
        Dim SndData As SndTypDataPars
        Dim StrOut As String
        Dim SetValueTemp As Decimal
        Dim ValTemp As Int16

        Try
            SndPrm = CnfgSnd23Prm.Snd3TypParam
            ' The packed parameter word is split into type, alarm level, handling, open-alarm and
            ' limit-enable fields. Those fields drive the combo boxes here and the check boxes
            ' further down.
            SndData = ParseSndData(SndPrm)
            SetCmbBxIndex(CmbBx_SndTyp_Snd4, SndData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd4, SndData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd4, SndData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd4, SndData.AlarmOpn)

            ' Update User defined Sender Table
            For i = 0 To 15
                ' The flat table holds 16 pairs side by side, so entry i reads elements 2*i and
                ' 2*i+1. For example, i = 3 reads elements 6 and 7.
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd23Prm.Snd3Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd23Prm.Snd3Table(2 * i + 1)
            Next i

            ' SndTable
            For i = 0 To 15
                ' The same 16 pairs are mirrored into slot 3 of SndTable. SetMaxValSndCntrl(3) and
                ' CompareSender below read that slot, so this copy has to come first.
                SndTable(3, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(3, i, 1) = ModBusRam.SndUsr_Define(i, 1)
            Next i
            SetMaxValSndCntrl(3)

            ' The selected sender type and the 16 user-defined points of slot 3 are passed in with
            ' the shared dictionaries. The string that comes back is selected as the input type.
            StrOut = CompareSender(listOfSenderValuesDict, 16, SndTable, 3, CmbBx_SndTyp_Snd4.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd4.SelectedItem = StrOut
            MskdTxtBx_SndName_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3NameStr)
            ' LowAlrmString
            MskdTxtBx_LowAlrm_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3LowAlrmStr)
            ' HighAlrmString
            MskdTxtBx_HighAlrm_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3HighAlrmStr)

            ' Only a flag value of exactly 1 checks the box, and any other value clears it. The
            ' four limit blocks below run only for checked boxes.
            If (SndData.LoAlrm = 1) Then
                ChckBx_LowAlrmEnb_Snd4.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd4.Checked = False
            End If

            If (SndData.LoWarn = 1) Then
                ChckBx_LowWarnEnb_Snd4.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd4.Checked = False
            End If

            If (SndData.HiAlrm = 1) Then
                ChckBx_HighAlrmEnb_Snd4.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd4.Checked = False
            End If

            If (SndData.HiWarn = 1) Then
                ChckBx_HighWarnEnb_Snd4.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd4.Checked = False
            End If

            ' Low Alarm
            SetValueTemp = CDec(0)
            ValTemp = 0
            ' When a limit is disabled, its track bar and numeric box are not touched and keep
            ' their previous values.
            If (ChckBx_LowAlrmEnb_Snd4.Checked = True) Then
                ValTemp = CnfgSnd23Prm.Snd3LowAlrmLim
                ' The stored limit is clamped to the track bar's range before it is assigned. For
                ' example, 1250 with a Maximum of 1000 becomes 1000.
                If (ValTemp > TrckBr_LowAlrm_Snd4.Maximum) Then ValTemp = TrckBr_LowAlrm_Snd4.Maximum
                If (ValTemp < TrckBr_LowAlrm_Snd4.Minimum) Then ValTemp = TrckBr_LowAlrm_Snd4.Minimum
                TrckBr_LowAlrm_Snd4.Value = ValTemp
                SetValueTemp = CDec(ValTemp)
                ' The numeric box shows the raw value in tenths, so a raw 1000 appears as 100.0.
                NumUpDwn_LowAlrm_Snd4.Value = SetValueTemp / CDec(10.0)
            End If

            ' Low Warning 
            If (ChckBx_LowWarnEnb_Snd4.Checked = True) Then
                ' The low warning follows the same clamp-then-divide-by-10 steps against its own
                ' track bar's range.
                ValTemp = CnfgSnd23Prm.Snd3LowWarnLim
                If (ValTemp > TrckBr_LowWarn_Snd4.Maximum) Then ValTemp = TrckBr_LowWarn_Snd4.Maximum
                If (ValTemp < TrckBr_LowWarn_Snd4.Minimum) Then ValTemp = TrckBr_LowWarn_Snd4.Minimum
                TrckBr_LowWarn_Snd4.Value = ValTemp
                SetValueTemp = CDec(ValTemp)
                NumUpDwn_LowWarn_Snd4.Value = SetValueTemp / CDec(10.0)
            End If

            ' High Alarm
            If (ChckBx_HighAlrmEnb_Snd4.Checked = True) Then
                ' The high alarm uses the same clamp and the same tenths scaling.
                ValTemp = CnfgSnd23Prm.Snd3HighAlrmLim
                If (ValTemp > TrckBr_HighAlrm_Snd4.Maximum) Then ValTemp = TrckBr_HighAlrm_Snd4.Maximum
                If (ValTemp < TrckBr_HighAlrm_Snd4.Minimum) Then ValTemp = TrckBr_HighAlrm_Snd4.Minimum
                TrckBr_HighAlrm_Snd4.Value = ValTemp
                SetValueTemp = CDec(ValTemp)
                NumUpDwn_HighAlrm_Snd4.Value = SetValueTemp / CDec(10.0)
            End If

            ' High Warning
            If (ChckBx_HighWarnEnb_Snd4.Checked = True) Then
                ' The high warning uses the same clamp and the same tenths scaling.
                ValTemp = CnfgSnd23Prm.Snd3HighWarnLim
                If (ValTemp > TrckBr_HighWarn_Snd4.Maximum) Then ValTemp = TrckBr_HighWarn_Snd4.Maximum
                If (ValTemp < TrckBr_HighWarn_Snd4.Minimum) Then ValTemp = TrckBr_HighWarn_Snd4.Minimum
                TrckBr_HighWarn_Snd4.Value = ValTemp
                SetValueTemp = CDec(ValTemp)
                NumUpDwn_HighWarn_Snd4.Value = SetValueTemp / CDec(10.0)
            End If

        Catch ex As Exception

            ' Any exception ends the load with its message, and every control after the failing
            ' step keeps its old value.
            MsgBox("SetPageSnd4Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region "DATA- Sender Scaling"


    ''' <summary>
    ''' Relabels sender 1 from its sender-type index. Two unit labels come from elements 0 and 1 of
    ''' SetUnitLblStr, and the four limit values are converted from the numeric boxes. There is no
    ''' Try here, so errors go to the caller.
    ''' </summary>
    Private Sub Rfrsh_Snd1_ValLbl()
        Dim TIx As Integer

        ' Sender 1 uses element 0 of SndTypIx. The pages for senders 2 to 4 read elements 1 to 3.
        TIx = objSenderChart_Glb.SndTypIx(0)

        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(TIx)(0)
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(TIx)(1)
        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd1.Value), TIx)
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd1.Value), TIx)
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd1.Value), TIx)
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd1.Value), TIx)

    End Sub


    ''' <summary>
    ''' Does the same as the sender 1 refresh, using element 1 of SndTypIx and the _Snd2 controls.
    ''' </summary>
    Private Sub Rfrsh_Snd2_ValLbl()
        Dim TIx As Integer

        TIx = objSenderChart_Glb.SndTypIx(1)

        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(TIx)(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(TIx)(1)
        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd2.Value), TIx)
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd2.Value), TIx)
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd2.Value), TIx)
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd2.Value), TIx)

    End Sub

    ''' <summary>
    ''' Does the same as the sender 1 refresh, using element 2 of SndTypIx and the _Snd3 controls.
    ''' </summary>
    Private Sub Rfrsh_Snd3_ValLbl()
        Dim TIx As Integer

        TIx = objSenderChart_Glb.SndTypIx(2)

        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(TIx)(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(TIx)(1)
        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd3.Value), TIx)
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd3.Value), TIx)
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd3.Value), TIx)
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd3.Value), TIx)

    End Sub

    ''' <summary>
    ''' Does the same as the sender 1 refresh, using element 3 of SndTypIx and the _Snd4 controls.
    ''' </summary>
    Private Sub Rfrsh_Snd4_ValLbl()
        Dim TIx As Integer

        TIx = objSenderChart_Glb.SndTypIx(3)

        Lbl_AlrmUnit1_Snd4.Text = SetUnitLblStr(TIx)(0)
        Lbl_AlrmUnit2_Snd4.Text = SetUnitLblStr(TIx)(1)
        Lbl_Val_LowAlrm_Snd4.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd4.Value), TIx)
        Lbl_Val_LowWarn_Snd4.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd4.Value), TIx)
        Lbl_Val_HighWarn_Snd4.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd4.Value), TIx)
        Lbl_Val_HighAlrm_Snd4.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd4.Value), TIx)

    End Sub
#End Region

#Region "EventRead"
    ''' <summary>
    ''' Makes no change when AllEvntEnb is false. Otherwise it sets RequestType to 7 and raises
    ''' RequestPending and FastRqstRspns, with no direct call.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Read.Click
        If AllEvntEnb Then
            RequestType = 7
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub

    ''' <summary>
    ''' Only forwards to GetAllEvents.
    ''' </summary>
    Private Sub EventRead()
        GetAllEvents()
    End Sub

    ''' <summary>
    ''' Asks for a target file and writes the event grid to it. The directory of a successful save
    ''' becomes the next default folder.
    ''' </summary>
    Private Sub EventWriteToFile()
        Dim WrEvntToFile As SaveFileDialog
        Dim prsntFolderFilespec As FileInfo
        Dim targetFolderFilespec As FileInfo

        Dim boolRet As Boolean

        Try
            WrEvntToFile = New SaveFileDialog
            Dim F_Line(DtGrdVw_Event.ColumnCount) As String
            With WrEvntToFile
                .Title = languageDict("EventsSaveToFile") ' "Events Save To File"
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = EvntRcrdPathStr
                ' The timestamp is stored in the shared FileSaveTime before saving. Both writers
                ' read it for their date and time header lines, so it matches the suggested file
                ' name.
                FileSaveTime = Now()
                ' The suggested name is EventRecord_<device type>_ID<address>_<ddMMyy>_<HHmmss>,
                ' with the address padded to three digits. For example, address 5 gives ID005.
                .FileName = "EventRecord_" & DeviceTypNm(DeviceType) & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog = DialogResult.OK Then

                    ' The first filter entry selects the semicolon CSV writer, and any other entry
                    ' selects the fixed-width text writer.
                    If .FilterIndex = 1 Then
                        boolRet = EventListSaveToCSV(.FileName, DtGrdVw_Event)
                        If boolRet Then
                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile")) ' Write OK
                            ' The folder is remembered in EvntRcrdPathStr and My.Settings only
                            ' when the writer returns True.
                            prsntFolderFilespec = New FileInfo(.FileName)
                            EvntRcrdPathStr = prsntFolderFilespec.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If
                    Else
                        boolRet = EventListSaveToText(.FileName, DtGrdVw_Event)
                        If boolRet Then
                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile")) ' Write OK
                            targetFolderFilespec = New FileInfo(.FileName)
                            EvntRcrdPathStr = targetFolderFilespec.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If
                    End If

                End If
                .Dispose()
            End With

        Catch ex As Exception
            ' This message line never runs, so an exception here ends the export without any
            ' message.
            If False Then MsgBox("EventWriteToFile() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region

#Region "EventWrite"

    ''' <summary>
    ''' Works like the read button but sets RequestType to 8, and only when AllEvntEnb is true.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Write.Click
        If AllEvntEnb Then
            RequestType = 8
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub


    ''' <summary>
    ''' Writes four quoted header pairs, a blank line and a quoted column header row. Each grid row
    ''' is then written as quoted fields, each followed by ";". The function returns False after
    ''' showing an error, and True otherwise.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, Dgv As DataGridView) As Boolean
        Dim sepstr As String
        Dim subInd As Integer
        Dim objWriter As StreamWriter
        Dim headerLine, strfmt, fullLine, result, subLine As String
        Dim row, col As Integer

        Try
            fullLine = ""
            result = ""
            headerLine = ""
            subLine = ""
            strfmt = ""
            sepstr = ";"

            ' Opened in overwrite mode, so choosing an existing file replaces its content.
            objWriter = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            With Dgv
                ' Each metadata line is two quoted fields with a trailing separator, such as
                ' "Device Type : ";"<name>";.
                fullLine = """Device Type : """ & sepstr & """" & DeviceTypNm(DeviceType) & """" & sepstr
                objWriter.WriteLine(fullLine)
                fullLine = """Device Address : """ & sepstr & """" & MBSlvAddrVar.ToString & """" & sepstr
                objWriter.WriteLine(fullLine)
                fullLine = """File Save Date : """ & sepstr & """" & String.Format("{0:dd.MM.yy}", FileSaveTime) & """" & sepstr
                objWriter.WriteLine(fullLine)
                fullLine = """File Save Time : """ & sepstr & """" & String.Format("{0:HH.mm.ss}", FileSaveTime) & """" & sepstr
                objWriter.WriteLine(fullLine)
                objWriter.WriteLine()
                fullLine = ""
                ' Write a header row
                For col = 0 To .Columns.Count - 1
                    headerLine = headerLine & """" & String.Format("{0}", Dgv.Columns(col).HeaderText) & """" & sepstr
                Next
                objWriter.WriteLine(headerLine)
                subInd = 0
                ' The loop stops at RowCount - 2, so the last grid row is never written. In a
                ' DataGridView that allows new rows, that last row is the empty new-row line.
                For row = 0 To .RowCount - 2
                    subLine = ""
                    For col = 0 To .Columns.Count - 1
                        Try
                            ' A cell without a value is written as an empty field, so the fields
                            ' after it keep their columns.
                            fullLine = Convert.ToString(.Rows(row).Cells(col).Value)
                            result = fullLine
                            ' Each CRLF is replaced by a space. For the value A<CR><LF>B, InStr
                            ' gives 2, the text before it is "A", and the text after the
                            ' two-character break is "B", which gives "A B".
                            While result.Contains(vbCrLf)
                                subInd = InStr(result, vbCrLf)
                                result = result.Substring(0, subInd - 1) & " " & result.Substring(subInd + 1, result.Length - subInd - 1)
                            End While
                            ' Quotes inside a value are written unchanged.
                            subLine = subLine & """" & String.Format("{0}", result) & """" & sepstr
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                        End Try
                    Next
                    objWriter.WriteLine(subLine)
                    ' A blank line and a repeat of the header row follow after every 25 data rows,
                    ' for example after rows 25 and 50.
                    If (row + 1) Mod 25 = 0 Then
                        objWriter.WriteLine()
                        objWriter.WriteLine(headerLine)
                    End If
                Next
            End With
            objWriter.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile")) 'EventsSaveToFile
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes a fixed-width report. Each column is right-aligned to a width chosen from its column
    ''' name by EvntWrFormatter. The header block and every 25-row group are framed by "=" ruler
    ''' lines.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, Dgv As DataGridView) As Boolean
        Dim strfmt As String
        Dim subInd As Integer
        Dim objWriter As StreamWriter = Nothing
        Dim subLine, headerLine, devAddrStr, fullLine, result, rowLine, devTypStr As String
        Dim col, row As Integer

        Try
            fullLine = ""
            result = ""
            headerLine = ""
            rowLine = ""
            devAddrStr = ""
            objWriter = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            With Dgv
                ' Each label is right-aligned in 20 characters and each value left-aligned in 25.
                fullLine = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
                objWriter.WriteLine(fullLine)
                fullLine = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
                objWriter.WriteLine(fullLine)
                fullLine = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
                objWriter.WriteLine(fullLine)
                fullLine = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
                objWriter.WriteLine(fullLine)
                objWriter.WriteLine()
                fullLine = ""
                subLine = ""
                devTypStr = ""
                strfmt = ""
                ' Write a header row
                For col = 0 To .Columns.Count - 1
                    strfmt = .Columns(col).Name
                    ' By parameter order, subLine receives the format "{0,N}" and devTypStr
                    ' receives N "=" characters. For DtGrd_Col_EventNo this gives "{0,10}" and
                    ' "==========".
                    EvntWrFormatter(strfmt, subLine, devTypStr)
                    headerLine = headerLine & String.Format(subLine, Dgv.Columns(col).HeaderText) & " "
                    ' devAddrStr collects the "=" rulers, one for each column. Each is followed by
                    ' a space, like the header cells, so the rulers line up with the columns.
                    devAddrStr = devAddrStr & String.Format(subLine, devTypStr) & " "
                Next
                objWriter.WriteLine(devAddrStr)
                objWriter.WriteLine(headerLine)
                objWriter.WriteLine(devAddrStr)
                objWriter.WriteLine()

                subInd = 0

                ' As in the CSV writer, the last grid row is not written.
                For row = 0 To .RowCount - 2
                    rowLine = ""
                    For col = 0 To .Columns.Count - 1
                        ' There is no per-cell catch here. A cell without a value is written as
                        ' empty text.
                        fullLine = Convert.ToString(Dgv.Rows(row).Cells(col).Value)
                        result = fullLine
                        strfmt = .Columns(col).Name
                        While result.Contains(vbCrLf)
                            subInd = InStr(result, vbCrLf)
                            result = result.Substring(0, subInd - 1) & " " & result.Substring(subInd + 1, result.Length - subInd - 1)
                        End While
                        EvntWrFormatter(strfmt, subLine, devTypStr)
                        ' Padding only widens the text. A value longer than its column width is
                        ' written in full and pushes the later columns right.
                        rowLine = rowLine & String.Format(subLine, result) & " "
                    Next
                    objWriter.WriteLine(rowLine)
                    ' After every 25 rows the ruler, header and ruler block is repeated, with a
                    ' blank line before and after it.
                    If (row + 1) Mod 25 = 0 Then
                        objWriter.WriteLine()
                        objWriter.WriteLine(devAddrStr)
                        objWriter.WriteLine(headerLine)
                        objWriter.WriteLine(devAddrStr)
                        objWriter.WriteLine()
                    End If
                Next
            End With
            objWriter.Close()
        Catch ex As Exception
            If objWriter IsNot Nothing Then objWriter.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile")) 'EventsSaveToFile
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Maps a grid column name to a width N. It returns "{0,N}" in StrFrmt and a string of N "="
    ''' characters in SubLine. Exceptions are swallowed because the message line never runs.
    ''' </summary>
    Public Sub EvntWrFormatter(ByVal DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Dim NdxLng As Integer
        Dim _StrBld As System.Text.StringBuilder
        Dim result As String
        Dim _Err As Exception

        Try
            _StrBld = New System.Text.StringBuilder
            NdxLng = 0
            result = ""
            ' Matching is on the exact column Name, not the header text. A name with no case here
            ' keeps N at 0.
            Select Case DtGrdName

                Case "DtGrd_Col_EventNo"
                    NdxLng = 10
                Case "DtGrd_Col_Event"
                    NdxLng = 55
                Case "DtGrd_Col_Date"
                    NdxLng = 25
                Case "DtGrd_Col_Mode"
                    NdxLng = 25
                Case "DtGrd_Col_State"
                    NdxLng = 30
                Case "DtGrd_Col_GVolt"
                    NdxLng = 50
                Case "DtGrd_Col_GCur"
                    NdxLng = 50
                Case "DtGrd_Col_GFrq"
                    NdxLng = 25
                Case "DtGrd_Col_GWatt"
                    NdxLng = 30
                Case "DtGrd_Col_GPf"
                    NdxLng = 25
                Case "DtGrd_Col_OilPrs"
                    NdxLng = 30
                Case "DtGrd_Col_EngTemp"
                    NdxLng = 30
                Case "DtGrd_Col_FlLvl"
                    NdxLng = 25
                Case "DtGrd_Col_OilTemp"
                    NdxLng = 30
                Case "DtGrd_Col_CnpyTemp"
                    NdxLng = 30
                Case "DtGrd_Col_AmbTemp"
                    NdxLng = 30
                Case "DtGrd_Col_EngSpd"
                    NdxLng = 25
                Case "DtGrd_Col_BatVolt"
                    NdxLng = 25
                Case "DtGrd_Col_AirDifPrs"
                    NdxLng = 50
                Case "DtGrd_Col_AmbAirTemp"
                    NdxLng = 30
                Case "DtGrd_Col_ExGasTemp"
                    NdxLng = 30
                Case "DtGrd_Col_EngRunHours"
                    NdxLng = 30
                Case "DtGrd_Col_SPN"
                    NdxLng = 30
                Case "DtGrd_Col_FMI"
                    NdxLng = 30
                Case "DtGrd_Col_MVolt"
                    NdxLng = 50
                Case "DtGrd_Col_MFrq"
                    NdxLng = 25
                Case "DtGrd_Col_ChrgVlt"
                    NdxLng = 25
            End Select

            ' For example, DtGrd_Col_Event gives "{0,55}". An unknown name gives "{0,0}", which
            ' adds no padding.
            StrFrmt = "{0," + NdxLng.ToString + "}"
            ' Insert with a count puts N copies of "=" at position 0. N = 0 gives an empty ruler.
            SubLine = (_StrBld.Insert(0, "=", NdxLng)).ToString

        Catch _Err
            If False Then MsgBox("EvntWrFormatter() : ---> " + _Err.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region


End Class
End Namespace
