' Fills the seventh sender's settings page from the stored configuration, refreshes the unit and
' value labels of all seven sender pages, and runs the event-record page. The event read and write
' buttons only queue a request through shared fields. Saving shows a file dialog and writes the
' event grid either as a semicolon-separated CSV file or as a column-aligned text file.
' SetPageSnd7Config works in a fixed order: it decodes the packed type word into combo boxes and
' check boxes, copies the 16-point table into ModBusRam and SndTable, then clamps and loads only
' the enabled limits. Both file writers print FileSaveTime, which EventWriteToFile sets before it
' proposes a file name, so the name and the header stamp match.
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Security.Cryptography


Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads page 7 from the Snd6 fields of CnfgSnd67Prm, since index 6 is the seventh sender when
    ''' counting from zero. Any exception stops the rest of the load and is reported only when
    ''' DEBUG_ERR_MSG is set, so every control after the failing step keeps its previous contents.
    ''' </summary>
    Private Sub SetPageSnd7Config()
        Try
            Dim paramSndVal As UShort
            Dim sndTypParsFnx As SndTypDataPars
            Dim sndLevelEq As String
            Dim shValue As Short

            ' One UShort packs the sender type, alarm level, alarm handling, opening alarm and the
            ' four limit-enable bits. ParseSndData splits it into fields, and the lines below use
            ' those fields as combo box indices and check box states.
            paramSndVal = CnfgSnd67Prm.Snd6TypParam

            sndTypParsFnx = ParseSndData(paramSndVal)
            SetCmbBxIndex(CmbBx_SndTyp_Snd7, sndTypParsFnx.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd7, sndTypParsFnx.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd7, sndTypParsFnx.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd7, sndTypParsFnx.AlarmOpn)

            ' Snd6Table is a flat array of 32 entries in which point i uses elements 2i and 2i+1;
            ' for example, point 3 takes elements 6 and 7.
            For i = 0 To 15
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd67Prm.Snd6Table(i * 2)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd67Prm.Snd6Table(i * 2 + 1)
            Next
            ' The same pairs are copied into slot 6 of SndTable. SetMaxValSndCntrl and
            ' CompareSender both receive slot 6 and run only after this copy has finished.
            For i = 0 To 15
                SndTable(6, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(6, i, 1) = ModBusRam.SndUsr_Define(i, 1)
            Next
            SetMaxValSndCntrl(6)
            ' Passes the 16 table points, slot 6 and the selected sender type to CompareSender,
            ' which returns the text that is then selected in the input-type combo box.
            sndLevelEq = CompareSender(listOfSenderValuesDict, 16, SndTable, 6, CmbBx_SndTyp_Snd7.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd7.SelectedItem = sndLevelEq

            MskdTxtBx_SndName_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6NameStr)
            MskdTxtBx_LowAlrm_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6HighAlrmStr)

            ' Each enable flag is compared with 1, so any other value leaves its box unchecked.
            If sndTypParsFnx.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd7.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd7.Checked = False
            End If
            If sndTypParsFnx.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd7.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd7.Checked = False
            End If

            If sndTypParsFnx.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd7.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd7.Checked = False
            End If
            If sndTypParsFnx.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd7.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd7.Checked = False
            End If

            ' Only enabled limits are loaded. A disabled limit leaves its track bar and numeric
            ' box holding whatever they held before.
            Dim decValue As Decimal = 0.0
            shValue = 0
            If ChckBx_LowAlrmEnb_Snd7.Checked = True Then

                shValue = CnfgSnd67Prm.Snd6LowAlrmLim

                ' TrackBar.Value throws if it is set outside Minimum..Maximum, so the stored raw
                ' limit is clamped first. For example, with a Maximum of 1000, a stored 1200 is
                ' shown as 1000.
                If shValue > TrckBr_LowAlrm_Snd7.Maximum Then shValue = TrckBr_LowAlrm_Snd7.Maximum
                If shValue < TrckBr_LowAlrm_Snd7.Minimum Then shValue = TrckBr_LowAlrm_Snd7.Minimum
                TrckBr_LowAlrm_Snd7.Value = shValue

                decValue = shValue

                ' The track bar keeps the raw count, while the numeric box shows that count
                ' divided by 10; for example, 235 becomes 23.5. Decimal division keeps the
                ' fraction exact.
                NumUpDwn_LowAlrm_Snd7.Value = decValue / 10

            End If

            If ChckBx_LowWarnEnb_Snd7.Checked = True Then

                ' Same clamp-and-scale steps as the low alarm, applied to the low warning limit.
                shValue = CnfgSnd67Prm.Snd6LowWarnLim

                If shValue > TrckBr_LowWarn_Snd7.Maximum Then shValue = TrckBr_LowWarn_Snd7.Maximum
                If shValue < TrckBr_LowWarn_Snd7.Minimum Then shValue = TrckBr_LowWarn_Snd7.Minimum
                TrckBr_LowWarn_Snd7.Value = shValue

                decValue = shValue

                NumUpDwn_LowWarn_Snd7.Value = decValue / 10

            End If

            If ChckBx_HighAlrmEnb_Snd7.Checked = True Then

                ' Same clamp-and-scale steps, applied to the high alarm limit.
                shValue = CnfgSnd67Prm.Snd6HighAlrmLim

                If shValue > TrckBr_HighAlrm_Snd7.Maximum Then shValue = TrckBr_HighAlrm_Snd7.Maximum
                If shValue < TrckBr_HighAlrm_Snd7.Minimum Then shValue = TrckBr_HighAlrm_Snd7.Minimum
                TrckBr_HighAlrm_Snd7.Value = shValue

                decValue = shValue

                NumUpDwn_HighAlrm_Snd7.Value = decValue / 10

            End If


            If ChckBx_HighWarnEnb_Snd7.Checked = True Then

                ' Same clamp-and-scale steps, applied to the high warning limit.
                shValue = CnfgSnd67Prm.Snd6HighWarnLim

                If shValue > TrckBr_HighWarn_Snd7.Maximum Then shValue = TrckBr_HighWarn_Snd7.Maximum
                If shValue < TrckBr_HighWarn_Snd7.Minimum Then shValue = TrckBr_HighWarn_Snd7.Minimum
                TrckBr_HighWarn_Snd7.Value = shValue

                decValue = shValue

                NumUpDwn_HighWarn_Snd7.Value = decValue / 10

            End If

        Catch ex As Exception
            If DEBUG_ERR_MSG Then MsgBox("SetPageSnd7Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites the sender 1 unit labels and its four limit value labels from the current numeric
    ''' boxes, using the sender type at index 0 of objSenderChart_Glb.SndTypIx. The numeric boxes
    ''' themselves are left unchanged.
    ''' </summary>
    Private Sub Rfrsh_Snd1_ValLbl()
        Dim cmbBxIndex As Integer

        cmbBxIndex = objSenderChart_Glb.SndTypIx(0)
        ' SetUnitLblStr is called once for each label, and elements 0 and 1 of its result fill the
        ' two unit labels.
        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(cmbBxIndex)(0)
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(cmbBxIndex)(1)

        ' Each limit goes through CnvrtUnitToUnitStr with the same type index, so every label
        ' shows its numeric box value converted for that sender type.
        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd1.Value, cmbBxIndex)
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd1.Value, cmbBxIndex)
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd1.Value, cmbBxIndex)
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd1.Value, cmbBxIndex)

    End Sub

    ''' <summary>
    ''' Same steps as sender 1, but it reads type index 1; in each of these methods, sender n uses
    ''' SndTypIx(n - 1).
    ''' </summary>
    Private Sub Rfrsh_Snd2_ValLbl()
        Dim cmbBxIndex As Integer

        cmbBxIndex = objSenderChart_Glb.SndTypIx(1)
        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(cmbBxIndex)(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(cmbBxIndex)(1)

        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd2.Value, cmbBxIndex)
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd2.Value, cmbBxIndex)
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd2.Value, cmbBxIndex)
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd2.Value, cmbBxIndex)

    End Sub

    ''' <summary>
    ''' Sender 3, using type index 2.
    ''' </summary>
    Private Sub Rfrsh_Snd3_ValLbl()
        Dim cmbBxIndex As Integer

        cmbBxIndex = objSenderChart_Glb.SndTypIx(2)
        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(cmbBxIndex)(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(cmbBxIndex)(1)

        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd3.Value, cmbBxIndex)
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd3.Value, cmbBxIndex)
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd3.Value, cmbBxIndex)
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd3.Value, cmbBxIndex)

    End Sub

    ''' <summary>
    ''' Sender 4, using type index 3.
    ''' </summary>
    Private Sub Rfrsh_Snd4_ValLbl()
        Dim cmbBxIndex As Integer

        cmbBxIndex = objSenderChart_Glb.SndTypIx(3)
        Lbl_AlrmUnit1_Snd4.Text = SetUnitLblStr(cmbBxIndex)(0)
        Lbl_AlrmUnit2_Snd4.Text = SetUnitLblStr(cmbBxIndex)(1)

        Lbl_Val_LowAlrm_Snd4.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd4.Value, cmbBxIndex)
        Lbl_Val_LowWarn_Snd4.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd4.Value, cmbBxIndex)
        Lbl_Val_HighWarn_Snd4.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd4.Value, cmbBxIndex)
        Lbl_Val_HighAlrm_Snd4.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd4.Value, cmbBxIndex)

    End Sub

    ''' <summary>
    ''' Sender 5, using type index 4.
    ''' </summary>
    Private Sub Rfrsh_Snd5_ValLbl()
        Dim cmbBxIndex As Integer

        cmbBxIndex = objSenderChart_Glb.SndTypIx(4)
        Lbl_AlrmUnit1_Snd5.Text = SetUnitLblStr(cmbBxIndex)(0)
        Lbl_AlrmUnit2_Snd5.Text = SetUnitLblStr(cmbBxIndex)(1)

        Lbl_Val_LowAlrm_Snd5.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd5.Value, cmbBxIndex)
        Lbl_Val_LowWarn_Snd5.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd5.Value, cmbBxIndex)
        Lbl_Val_HighWarn_Snd5.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd5.Value, cmbBxIndex)
        Lbl_Val_HighAlrm_Snd5.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd5.Value, cmbBxIndex)

    End Sub

    ''' <summary>
    ''' Sender 6, using type index 5.
    ''' </summary>
    Private Sub Rfrsh_Snd6_ValLbl()
        Dim cmbBxIndex As Integer

        cmbBxIndex = objSenderChart_Glb.SndTypIx(5)
        Lbl_AlrmUnit1_Snd6.Text = SetUnitLblStr(cmbBxIndex)(0)
        Lbl_AlrmUnit2_Snd6.Text = SetUnitLblStr(cmbBxIndex)(1)

        Lbl_Val_LowAlrm_Snd6.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd6.Value, cmbBxIndex)
        Lbl_Val_LowWarn_Snd6.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd6.Value, cmbBxIndex)
        Lbl_Val_HighWarn_Snd6.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd6.Value, cmbBxIndex)
        Lbl_Val_HighAlrm_Snd6.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd6.Value, cmbBxIndex)

    End Sub

    ''' <summary>
    ''' Sender 7, using type index 6.
    ''' </summary>
    Private Sub Rfrsh_Snd7_ValLbl()
        Dim cmbBxIndex As Integer

        cmbBxIndex = objSenderChart_Glb.SndTypIx(6)
        Lbl_AlrmUnit1_Snd7.Text = SetUnitLblStr(cmbBxIndex)(0)
        Lbl_AlrmUnit2_Snd7.Text = SetUnitLblStr(cmbBxIndex)(1)

        Lbl_Val_LowAlrm_Snd7.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd7.Value, cmbBxIndex)
        Lbl_Val_LowWarn_Snd7.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd7.Value, cmbBxIndex)
        Lbl_Val_HighWarn_Snd7.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd7.Value, cmbBxIndex)
        Lbl_Val_HighAlrm_Snd7.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd7.Value, cmbBxIndex)

    End Sub


    ''' <summary>
    ''' Does no communication itself. When AllEvntEnb is set, it stores request code 7 and raises
    ''' RequestPending and FastRqstRspns in the shared fields; when AllEvntEnb is clear, the click
    ''' does nothing.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Read.Click
        If AllEvntEnb = True Then
            RequestType = 7 ' Get Events
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub

    ''' <summary>
    ''' Passes the event read straight to GetAllEvents.
    ''' </summary>
    Private Sub EventRead()
        GetAllEvents()
    End Sub

    ''' <summary>
    ''' Asks for a target file, writes the event grid with the writer that matches the chosen
    ''' filter, and on success remembers the chosen folder.
    ''' </summary>
    Private Sub EventWriteToFile()
        Try

            Dim dlg As New SaveFileDialog

            Dim filenamearray(DtGrdVw_Event.ColumnCount) As String
            Dim fileName As FileInfo
            Dim fileName2 As FileInfo

            With dlg
                .Title = languageDict("EventsSaveToFile")
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = EvntRcrdPathStr
                ' FileSaveTime is set here, before either writer runs, because both writers print
                ' it in their file header. The proposed file name and the header therefore carry
                ' the same moment.
                FileSaveTime = Now
                ' For example, slave address 5 gives the part ID005, which is followed by the date
                ' as ddMMyy and the time as HHmmss.
                .FileName = "EventRecord_" + DeviceTypNm(DeviceType) + "_ID" + String.Format("{0:000}", MBSlvAddrVar) + "_" + _
                                        String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    ' Filter index 1 is the CSV entry; any other choice goes to the text writer.
                    If .FilterIndex = 1 Then
                        If EventListSaveToCSV(.FileName, DtGrdVw_Event) = True Then

                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))
                            fileName = New FileInfo(.FileName)
                            ' The folder is stored in EvntRcrdPathStr and My.Settings only after a
                            ' successful write, so a failed save keeps the previous starting
                            ' folder.
                            EvntRcrdPathStr = fileName.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr

                        End If
                    Else
                        If EventListSaveToText(.FileName, DtGrdVw_Event) = True Then
                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))
                            fileName2 = New FileInfo(.FileName)
                            EvntRcrdPathStr = fileName2.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If

                    End If
                End If
            End With
            dlg.Dispose()
            dlg = Nothing
        Catch ex As Exception
            If DEBUG_ERR_MSG Then MsgBox("EventWriteToFile() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    Private Sub Btn_Scd_Evnt_Write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Write.Click
        If AllEvntEnb = True Then
            RequestType = 8 ' Write Events
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub

    ''' <summary>
    ''' Writes four header lines for device type, address, date and time, then a blank line, the
    ''' column header row and the grid rows. Every field is wrapped in double quotes and followed by
    ''' a semicolon, so each line ends with the delimiter. If opening or writing fails, the function
    ''' shows the message and returns False.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Try

            Dim d As String = ";"

            Dim texto As String = ""
            Dim texto2 As String = ""
            Dim cabecera As String = ""
            Dim textos As String = ""
            Dim clIx As String = ""
            Dim comaPos As Integer = 0

            texto = ""
            texto2 = ""
            cabecera = ""
            textos = ""
            clIx = ""

            ' The file is opened in overwrite mode, so choosing an existing file replaces it.
            Dim objWriter As New System.IO.StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Write device information
            texto = """Device Type : """ + d + """" + DeviceTypNm(DeviceType) + """" + d
            objWriter.WriteLine(texto)

            texto = """Device Address : """ + d + """" + MBSlvAddrVar.ToString + """" + d
            objWriter.WriteLine(texto)

            ' Write file saving date and time
            texto = """" + "File Save Date : " + """" + d + """" + String.Format("{0:dd.MM.yy}", FileSaveTime) + """" + d
            objWriter.WriteLine(texto)

            texto = """" + "File Save Time : " + """" + d + """" + String.Format("{0:HH.mm.ss}", FileSaveTime) + """" + d
            objWriter.WriteLine(texto)

            objWriter.WriteLine()

            ' Gź‚ there Ęş«şınc header information
            texto = ""

            ' HeaderText is written rather than the column Name, so the file carries the headings
            ' shown in the grid.
            For IndexNmb = 0 To Dgv.Columns.Count - 1
                cabecera = cabecera + """" + String.Format("{0}", Dgv.Columns(IndexNmb).HeaderText) + """" + d
            Next
            objWriter.WriteLine(cabecera)

            ' Gź‚ there cells content
            comaPos = 0

            ' The loop ends at RowCount - 2, so the grid's last row is never written; a grid with
            ' one row or none produces no data lines.
            For RowNmb = 0 To Dgv.RowCount - 2

                textos = ""

                For indexNmb = 0 To Dgv.Columns.Count - 1

                    ' A cell whose Value is Nothing gives an empty field, so the row keeps its
                    ' columns.
                    Try
                        texto = Convert.ToString(Dgv.Rows(RowNmb).Cells(indexNmb).Value)
                        texto2 = texto

                        ' Each CR LF pair is replaced by one space, so a multi-line cell stays on
                        ' one CSV line. InStr is 1-based, so comaPos is the position of CR: for
                        ' "ab" CR LF "cd" (length 6), comaPos is 3, the left part is Substring(0,
                        ' 2) = "ab", the right part is Substring(4, 2) = "cd", and the result is
                        ' "ab cd".
                        While texto2.Contains(vbCrLf) = True
                            comaPos = InStr(texto2, vbCrLf)
                            texto2 = texto2.Substring(0, comaPos - 1) + " " + texto2.Substring(comaPos + 1, texto2.Length - comaPos - 1)
                        End While

                        textos = textos + """" + String.Format("{0}", texto2) + """" + d

                    Catch eSndr As Exception
                        ' A failure on one cell shows its message, and the loop carries on with
                        ' the next cell.
                        MsgBox(eSndr.Message, MsgBoxStyle.Exclamation)
                    End Try

                Next
                objWriter.WriteLine(textos)

                ' After every 25th data row (RowNmb 24, 49, and so on), a blank line and the
                ' header row are written again.
                If ((RowNmb + 1) Mod 25) = 0 Then
                    objWriter.WriteLine()
                    objWriter.WriteLine(cabecera)
                End If
            Next
            objWriter.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False

        End Try

        Return True

    End Function

    ''' <summary>
    ''' Writes the same content as the CSV writer, but as fixed-width columns separated by spaces.
    ''' After EvntWrFormatter is called with a column's Name, clNm is used as that column's format
    ''' string and sep_cab as its separator text.
    ''' </summary>
    Public Function EventListSaveToText(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Try



            Dim texto As String = ""
            Dim texto2 As String = ""
            Dim cabecera As String = ""
            Dim sep_cab As String = ""
            Dim textos As String = ""
            Dim rowTxt As String = ""
            Dim clIx As String = ""
            Dim clNm As String = ""
            Dim comaPos As Integer = 0

            texto = ""
            texto2 = ""
            cabecera = ""
            sep_cab = ""
            textos = ""
            clIx = ""
            clNm = ""

            ' Overwrite mode, as in the CSV writer.
            Dim objWriter As New System.IO.StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Write device information
            texto = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
            objWriter.WriteLine(texto)

            texto = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            objWriter.WriteLine(texto)

            ' Write file saving date and time
            texto = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            objWriter.WriteLine(texto)

            texto = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            objWriter.WriteLine(texto)

            objWriter.WriteLine()

            ' Gź‚ there Ęş«şınc header information
            texto = ""
            clNm = ""
            sep_cab = ""
            clIx = ""
            ' Builds two lines at once: cabecera holds each heading formatted with its column's
            ' clNm, and textos holds sep_cab formatted the same way, so the separator line has the
            ' same widths as the headings.
            For IndexNmb = 0 To Dgv.Columns.Count - 1
                clIx = Dgv.Columns(IndexNmb).Name

                EvntWrFormatter(clIx, clNm, sep_cab)
                cabecera = cabecera + String.Format(clNm, Dgv.Columns(IndexNmb).HeaderText) + " "
                textos = textos + String.Format(clNm, sep_cab) + " "

            Next
            ' The header block is written as separator line, headings, separator line, then a
            ' blank line.
            objWriter.WriteLine(textos)
            objWriter.WriteLine(cabecera)
            objWriter.WriteLine(textos)
            objWriter.WriteLine()

            ' Gź‚ there cells content
            comaPos = 0

            ' Uses the same row range as the CSV writer, so the last grid row is left out here as
            ' well.
            For RowNmb = 0 To Dgv.RowCount - 2
                rowTxt = ""

                For indexNmb = 0 To Dgv.Columns.Count - 1

                    ' A cell whose Value is Nothing gives an empty field, as in the CSV writer.
                    texto = Convert.ToString(Dgv.Rows(RowNmb).Cells(indexNmb).Value)

                    texto2 = texto

                    clIx = Dgv.Columns(indexNmb).Name

                    ' Same CR LF to space replacement as the CSV writer, so each grid row stays on
                    ' one text line.
                    While texto2.Contains(vbCrLf) = True
                        comaPos = InStr(texto2, vbCrLf)
                        texto2 = texto2.Substring(0, comaPos - 1) + " " + texto2.Substring(comaPos + 1, texto2.Length - comaPos - 1)
                    End While

                    ' EvntWrFormatter is called again for each cell, because the header loop left
                    ' the last column's format in clNm; each cell must use the format of its own
                    ' column.
                    EvntWrFormatter(clIx, clNm, sep_cab)
                    rowTxt = rowTxt + String.Format(clNm, texto2) + " "

                Next
                objWriter.WriteLine(rowTxt)

                ' After every 25 data rows, the full separator, heading and separator block is
                ' repeated, with a blank line before and after it.
                If ((RowNmb + 1) Mod 25) = 0 Then
                    objWriter.WriteLine()
                    objWriter.WriteLine(textos)
                    objWriter.WriteLine(cabecera)
                    objWriter.WriteLine(textos)
                    objWriter.WriteLine()
                End If
            Next
            objWriter.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False

        End Try

        Return True
    End Function

End Class
End Namespace
