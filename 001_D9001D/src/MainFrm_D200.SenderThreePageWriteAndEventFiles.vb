#Region "Imports"

Imports System.IO.Ports
Imports System.Math
Imports System.IO
#End Region

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

#Region "Methods"

    ''' <summary>
    ''' Setting Configuration Data for Sender 3
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPageSnd3Config()
        ' Any exception below, including a value rejected by a TrackBar or a NumericUpDown, stops
        ' the rest of the page load and shows its message.
        Try
            ' Read each parameter from sender to parse
            Dim SndParBuf As UInt16 = CnfgSnd23Prm.Snd2TypParam
            ' Parse sender type from the parameters
            Dim ParsedSndData As SndTypDataPars = ParseSndData(SndParBuf)

            ' Setting Combo Box Index for parameters
            SetCmbBxIndex(CmbBx_SndTyp_Snd3, ParsedSndData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, ParsedSndData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, ParsedSndData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, ParsedSndData.AlarmOpn)

            'Setting Sender Name and Sender load types
            For SndNo = 0 To 15
                ' Sender 3 uses the Snd2 fields and index 2 throughout (SndTable,
                ' SetMaxValSndCntrl, CompareSender), because sender indices start at 0. Snd2Table
                ' holds 16 interleaved pairs, so entry 3 reads table indices 6 and 7.
                Modbusram.SndUsr_Define(SndNo, 0) = CnfgSnd23Prm.Snd2Table(2 * SndNo)
                Modbusram.SndUsr_Define(SndNo, 1) = CnfgSnd23Prm.Snd2Table(2 * SndNo + 1)
            Next

            ' Setting sensor type array with menu list array
            For SndNo = 0 To 15
                ' This must run after the copy above, because SndTable is filled from Modbusram
                ' and not straight from CnfgSnd23Prm.
                SndTable(2, SndNo, 0) = Modbusram.SndUsr_Define(SndNo, 0)
                SndTable(2, SndNo, 1) = Modbusram.SndUsr_Define(SndNo, 1)
            Next

            'Setting Maximum value for Slider Control
            SetMaxValSndCntrl(2)

            ' Setting input type with menu list and shows on the combo box 
            Dim CurrentItem As String = CompareSender(listOfSenderValuesDict, 16, SndTable, 2, CmbBx_SndTyp_Snd3.SelectedIndex, allSenderTypeDict, allSenderDict)
            ' CompareSender reads the SelectedIndex of CmbBx_SndTyp_Snd3 and row 2 of SndTable, so
            ' both must be set before this call. The 16 matches the number of entries copied
            ' above.
            CmbBx_InpTyp_Snd3.SelectedItem = CurrentItem

            ' Setting Sender Name and Alarms
            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)               ' Setting Sender Name string
            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)                ' Setting Low Alarm String
            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)              ' Setting High Alarm String

            ' Lower Alarm Enable or Disable
            If ParsedSndData.LoAlrm = 1 Then
                ' The limit blocks below test these check boxes, so the boxes must be set first. A
                ' disabled limit leaves its slider and numeric box holding their previous values.
                ChckBx_LowAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd3.Checked = False
            End If

            ' Lower Warning Enable or Disable
            If ParsedSndData.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd3.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd3.Checked = False
            End If

            ' Higher Alarm Enable or Disable
            If ParsedSndData.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd3.Checked = False
            End If

            ' Higher Warning Enable or Disable
            If ParsedSndData.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd3.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd3.Checked = False
            End If

            Dim SliderChangeVal As Decimal = 0    ' Slider Value Change trigger variable
            Dim SliderLimit As Int16 = 0          ' Slider Limit value

            ' Setting Lower Alarm Value
            If ChckBx_LowAlrmEnb_Snd3.Checked = True Then
                ' Clamp into the slider range first, because TrackBar.Value throws
                ' ArgumentOutOfRangeException outside Minimum..Maximum and that would skip the
                ' remaining limits. The range is the one in place after SetMaxValSndCntrl(2)
                ' above.
                SliderLimit = CnfgSnd23Prm.Snd2LowAlrmLim
                ' Limiting Upper and Lower alarm value according to slider minimum and maximum value
                If SliderLimit > TrckBr_LowAlrm_Snd3.Maximum Then SliderLimit = TrckBr_LowAlrm_Snd3.Maximum
                If SliderLimit < TrckBr_LowAlrm_Snd3.Minimum Then SliderLimit = TrckBr_LowAlrm_Snd3.Minimum
                TrckBr_LowAlrm_Snd3.Value = SliderLimit
                SliderChangeVal = SliderLimit
                ' The slider counts tenths, and the Decimal division keeps the fraction, so 125
                ' shows as 12.5. NumericUpDown.Value also throws if the result is outside its own
                ' range.
                NumUpDwn_LowAlrm_Snd3.Value = (SliderChangeVal / 10)
            End If

            ' Setting Lower Warning Value
            If ChckBx_LowWarnEnb_Snd3.Checked = True Then
                ' This uses the same clamp and tenths scaling as the low alarm. A stored value
                ' outside the slider range is moved to the nearest end.
                SliderLimit = CnfgSnd23Prm.Snd2LowWarnLim
                ' Limiting Upper and Lower warning value according to slider minimum and maximum value
                If SliderLimit > TrckBr_LowWarn_Snd3.Maximum Then SliderLimit = TrckBr_LowWarn_Snd3.Maximum
                If SliderLimit < TrckBr_LowWarn_Snd3.Minimum Then SliderLimit = TrckBr_LowWarn_Snd3.Minimum
                TrckBr_LowWarn_Snd3.Value = SliderLimit
                SliderChangeVal = SliderLimit
                NumUpDwn_LowWarn_Snd3.Value = (SliderChangeVal / 10)
            End If

            ' Setting High Alarm Value
            If ChckBx_HighAlrmEnb_Snd3.Checked = True Then
                ' This uses the same clamp and tenths scaling as the low alarm.
                SliderLimit = CnfgSnd23Prm.Snd2HighAlrmLim
                ' Limiting Upper and Lower alarm value according to slider minimum and maximum value
                If SliderLimit > TrckBr_HighAlrm_Snd3.Maximum Then SliderLimit = TrckBr_HighAlrm_Snd3.Maximum
                If SliderLimit < TrckBr_HighAlrm_Snd3.Minimum Then SliderLimit = TrckBr_HighAlrm_Snd3.Minimum
                TrckBr_HighAlrm_Snd3.Value = SliderLimit
                SliderChangeVal = SliderLimit
                NumUpDwn_HighAlrm_Snd3.Value = (SliderChangeVal / 10)
            End If

            ' Setting Higher Warning Value
            If ChckBx_HighWarnEnb_Snd3.Checked = True Then
                ' This uses the same clamp and tenths scaling as the low alarm.
                SliderLimit = CnfgSnd23Prm.Snd2HighWarnLim
                ' Limiting Upper and Lower warning value according to slider minimum and maximum value
                If SliderLimit > TrckBr_HighWarn_Snd3.Maximum Then SliderLimit = TrckBr_HighWarn_Snd3.Maximum
                If SliderLimit < TrckBr_HighWarn_Snd3.Minimum Then SliderLimit = TrckBr_HighWarn_Snd3.Minimum
                TrckBr_HighWarn_Snd3.Value = SliderLimit
                SliderChangeVal = SliderLimit
                NumUpDwn_HighWarn_Snd3.Value = (SliderChangeVal / 10)
            End If
        Catch ex As Exception
            MsgBox("SetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshing Sender 1 Value Labels
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Rfrsh_Snd1_ValLbl()
        ' SndTypIx starts at 0: index 0 is sender 1, 1 is sender 2 and 2 is sender 3. The unit
        ' labels and value labels all use this one type index.
        Dim indexofSenderType As Integer = objSenderChart_Glb.SndTypIx(0)

        ' Setting Unit Label (bar/"C,bar/kPa)
        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(indexofSenderType)(0)
        ' SetUnitLblStr is called once per label, and elements 0 and 1 of its result go to the two
        ' unit labels.
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(indexofSenderType)(1)

        ' Setting Value Labels for Lower alarm, warning and higher warning, alarm values
        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(Convert.ToDouble(NumUpDwn_LowAlrm_Snd1.Value), indexofSenderType)
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(Convert.ToDouble(NumUpDwn_LowWarn_Snd1.Value), indexofSenderType)
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(Convert.ToDouble(NumUpDwn_HighWarn_Snd1.Value), indexofSenderType)
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(Convert.ToDouble(NumUpDwn_HighAlrm_Snd1.Value), indexofSenderType)
    End Sub

    ''' <summary>
    ''' Refreshing Sender 2 Value Labels
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Rfrsh_Snd2_ValLbl()
        ' Index 1 is sender 2.
        Dim indexofSenderType As Integer = objSenderChart_Glb.SndTypIx(1)

        ' Setting Unit Label (bar/"C,bar/kPa)
        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(indexofSenderType)(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(indexofSenderType)(1)

        ' Setting Value Labels for Lower alarm, warning and higher warning, alarm values
        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(Convert.ToDouble(NumUpDwn_LowAlrm_Snd2.Value), indexofSenderType)
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(Convert.ToDouble(NumUpDwn_LowWarn_Snd2.Value), indexofSenderType)
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(Convert.ToDouble(NumUpDwn_HighWarn_Snd2.Value), indexofSenderType)
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(Convert.ToDouble(NumUpDwn_HighAlrm_Snd2.Value), indexofSenderType)
    End Sub

    ''' <summary>
    ''' Refreshing Sender 3 Value Labels
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Rfrsh_Snd3_ValLbl()
        ' Index 2 is sender 3.
        Dim indexofSenderType As Integer = objSenderChart_Glb.SndTypIx(2)

        ' Setting Unit Label (bar/"C,bar/kPa)
        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(indexofSenderType)(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(indexofSenderType)(1)

        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(Convert.ToDouble(NumUpDwn_LowAlrm_Snd3.Value), indexofSenderType)
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(Convert.ToDouble(NumUpDwn_LowWarn_Snd3.Value), indexofSenderType)
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(Convert.ToDouble(NumUpDwn_HighWarn_Snd3.Value), indexofSenderType)
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(Convert.ToDouble(NumUpDwn_HighAlrm_Snd3.Value), indexofSenderType)
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Event for reading current event list from device
    ''' </summary>
    ''' <param name="sender">Button2</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub Btn_Scd_Evnt_Read_Click(Sender As Object, e As EventArgs) Handles Btn_Scd_Evnt_Read.Click
        ' Setting Read Event
        If AllEvntEnb = True Then
            ' This only queues the read by setting the request type and flags; nothing is sent
            ' from this handler. The click does nothing while AllEvntEnb is False.
            RequestType = 7
            RequestPending = True                           ' Setting Request Variable to True
            FastRqstRspns = True                            ' Enabling Fast Response Communication
        End If
    End Sub

    ''' <summary>
    ''' Event for reading current events from device
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EventRead()
        GetAllEvents()                                      ' Reading events from device
    End Sub

    ''' <summary>
    ''' Event for saving event list table contents to CSV file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EventWriteToFile()
        Try
            ' FileSaveTime is set once below and reused by both save functions for the header date
            ' and time, so the file name and the header show the same moment. {0:000} pads the
            ' address, so 7 becomes ID007.
            Dim objSaveFileDialog As New SaveFileDialog         ' Setting new save file dialog object
            Dim Dgv_Event_Buffer(DtGrdVw_Event.ColumnCount) As String     ' Setting event buffer array with data gridview row values
            With objSaveFileDialog
                ' Preparing save folder diaolog properties
                .Title = languageDict("EventsSaveToFile")       ' Setting dialog title
                .AddExtension = True                            ' Adding file extention
                .Filter =
                    "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"  ' Setting file type and extention
                .FilterIndex = 1                                ' Setting default file extention
                .RestoreDirectory = True                        ' Enabling directory restore
                .InitialDirectory = EvntRcrdPathStr             ' Setting initial directory as the last saved path

                ' Setting record time
                FileSaveTime = Now

                ' Setting filename for saving with record time and device data
                .FileName =
                    "EventRecord_" & DeviceTypNm(DeviceType) & "_ID" &
                        System.String.Format("{0:000}", MBSlvAddrVar) & "_" &
                            System.String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                ' Opening save file dialog
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' FilterIndex starts at 1, and 1 is the csv entry. Any other choice writes the
                    ' text layout.
                    If .FilterIndex = 1 Then            ' Detecting file extention as index 1 (csv)
                        Dim result As Boolean = EventListSaveToCSV(.FileName, DtGrdVw_Event)    ' Saving files as CSV

                        ' According to function returned result
                        If result Then
                            MsgBox(languageDict("WriteOK"),
                                   MsgBoxStyle.Information, languageDict("EventsSaveToFile"))

                            ' Save file latest target path to my settings
                            Dim savefile As New FileInfo(.FileName)
                            ' The folder is remembered only after a successful write, so a failed
                            ' save leaves the next dialog at the previous path.
                            EvntRcrdPathStr = savefile.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If
                    Else
                        Dim result As Boolean = EventListSaveToText(.FileName, DtGrdVw_Event)  ' Saving files as Text

                        ' According to function returned result
                        If result Then
                            MsgBox(languageDict("WriteOK"),
                                   MsgBoxStyle.Information, languageDict("EventsSaveToFile"))


                            ' Save file latest target path to my settings
                            Dim savefile As New FileInfo(.FileName)
                            EvntRcrdPathStr = savefile.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If

                    End If

                End If
                .Dispose()       ' Disposing the file save dialog
            End With
        Catch ex As Exception ' trap error if exists
            If ManuelDebug Then MsgBox("EventWriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Event for writing current data in data grid view table to file
    ''' </summary>
    ''' <param name="sender">Button3</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub Btn_Scd_Evnt_Write_Click(Sender As Object, e As EventArgs) Handles Btn_Scd_Evnt_Write.Click
        If AllEvntEnb = True Then
            ' As with the read button, this handler only sets flags.
            RequestType = 8                                 ' Setting request type as writing events to file
            RequestPending = True                           ' Setting Request Variable to True
            FastRqstRspns = True                            ' Enabling Fast Response Communication
        End If
    End Sub

    ''' <summary>
    ''' Function for writing data grid view data to CSV file
    ''' </summary>
    ''' <param name="filename">Full file location and name</param>
    ''' <param name="Dgv">DataGridView object</param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Public Function EventListSaveToCSV(filename As String, Dgv As DataGridView) As Boolean
        Try
            Dim outputString As String = ""         ' Output line
            Dim RowBuffer As String = ""            ' Row line
            Dim CellBuffer As String = ""           ' String Cell in the row
            Dim SubLine As String = ""              ' Data line
            Dim Emty As String = ""                 ' Emty line
            ' Every field is in double quotes and every line ends with this separator. The writer
            ' below overwrites the content of an existing file.
            Dim SubStr As String = ";"              ' Seperator

            ' Creating new file stream
            Dim OutputFile As New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' add column title
            outputString = """Device Type : """ & SubStr & """" & DeviceTypNm(DeviceType) & """" & SubStr
            OutputFile.WriteLine(outputString)

            outputString = """Device Address : """ & SubStr & """" & MBSlvAddrVar.ToString & """" & SubStr
            OutputFile.WriteLine(outputString)

            outputString = """File Save Date : """ & SubStr & """" & System.String.Format("{0:dd.MM.yy}", FileSaveTime) & """" & SubStr
            OutputFile.WriteLine(outputString)

            outputString = """File Save Time : """ & SubStr & """" & System.String.Format("{0:HH.mm.ss}", FileSaveTime) & """" & SubStr
            OutputFile.WriteLine(outputString)

            'add empty line
            OutputFile.WriteLine()

            'add column title
            outputString = ""
            ' RowBuffer keeps the header line and is written again every 25 rows below, so it must
            ' not change after this loop.
            For s = 0 To Dgv.Columns.Count - 1
                RowBuffer = RowBuffer & """" & System.String.Format("{0}", Dgv.Columns(s).HeaderText) & """" & SubStr
            Next
            OutputFile.WriteLine(RowBuffer)

            ' Rows run only to RowCount - 2, so the last grid row is never written.
            Dim Z As Integer = 0
            'add dgv contents
            For j = 0 To Dgv.RowCount - 2
                SubLine = ""
                For k = 0 To Dgv.Columns.Count - 1
                    Try
                        ' A cell whose Value is Nothing is written as an empty field.
                        outputString = Convert.ToString(Dgv.Rows(j).Cells(k).Value)
                        CellBuffer = outputString

                        ' Replacing new lines in the cell with spaces
                        Do While CellBuffer.Contains(vbNewLine)
                            ' InStr counts from 1, so Z - 1 is the index of the carriage return,
                            ' and Z + 1 is the first character after the line feed. "ab" &
                            ' vbNewLine & "cd" gives Z = 3 and becomes "ab cd".
                            Z = InStr(CellBuffer, vbNewLine)
                            CellBuffer = CellBuffer.Substring(0, Z - 1) & " " & CellBuffer.Substring(Z + 1, CellBuffer.Length - Z - 1)
                        Loop

                        SubLine = SubLine & """" & System.String.Format("{0}", CellBuffer) & """" & SubStr
                    Catch Ex As Exception
                        MsgBox(Ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Next
                OutputFile.WriteLine(SubLine)

                ' add space line 
                If (j + 1) Mod 25 = 0 Then
                    ' After every 25 data rows (j = 24, 49, ...) a blank line and the header are
                    ' repeated.
                    OutputFile.WriteLine()
                    OutputFile.WriteLine(RowBuffer)
                End If
            Next
            OutputFile.Close()
        Catch ex As Exception
            If ManuelDebug Then MessageBox.Show("MainFrm_D200/EventListSaveToCSV()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' False tells the caller not to show the success message or store the folder.
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Function for writing data grid view data to text file
    ''' </summary>
    ''' <param name="filename">Full file location and name</param>
    ''' <param name="Dgv">DataGridView object</param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Public Function EventListSaveToText(filename As String, Dgv As DataGridView) As Boolean
        Try
            Dim outputString As String = ""         ' Output line
            Dim cellBuffer As String = ""           ' String Cell in the row
            Dim RowBuffer As String = ""            ' Column title line
            Dim SubLine As String = ""              ' Data line
            Dim FrmtLine As String = ""             ' format line
            Dim Index As String                     ' Column name
            Dim FrmtCell As String                  ' format cell template
            Dim CellLine As String                  ' format line of a single column
            ' Creating new file stream
            Using OutputFile As New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' add column title
            outputString = String.Format("{0,20}{1,-25}", "Device Type : ", DeviceTypNm(DeviceType))
            ' {0,20} right-aligns the label in 20 characters, and {1,-25} left-aligns the value in
            ' 25.
            OutputFile.WriteLine(outputString)

            outputString = String.Format("{0,20}{1,-25}", "Device Address : ", MBSlvAddrVar)
            OutputFile.WriteLine(outputString)

            outputString = String.Format("{0,20}{1,-25:dd.MM.yy}", "File Save Date : ", FileSaveTime)
            OutputFile.WriteLine(outputString)

            outputString = String.Format("{0,20}{1,-25:HH.mm.ss}", "File Save Time : ", FileSaveTime)
            OutputFile.WriteLine(outputString)

            'add empty line
            OutputFile.WriteLine()

            'add column title
            outputString = ""
            FrmtCell = ""
            CellLine = ""
            Index = ""
            For s = 0 To Dgv.Columns.Count - 1
                Index = Dgv.Columns(s).Name
                ' EvntWrFormatter overwrites FrmtCell and CellLine for each column. The title, the
                ' separator and the cells all use the same width, so the columns line up.
                EvntWrFormatter(Index, FrmtCell, CellLine)
                RowBuffer = RowBuffer & String.Format(FrmtCell, Dgv.Columns(s).HeaderText) & " "
                FrmtLine = FrmtLine & String.Format(FrmtCell, CellLine) & " "
            Next
            ' The header block is a separator, the titles, a separator and a blank line. It is
            ' repeated after every 25 data rows.
            OutputFile.WriteLine(FrmtLine)
            OutputFile.WriteLine(RowBuffer)
            OutputFile.WriteLine(FrmtLine)
            OutputFile.WriteLine()

            Dim Z As Integer = 0
            'add dgv contents
            For j = 0 To Dgv.RowCount - 2
                SubLine = ""
                For k = 0 To Dgv.Columns.Count - 1
                    ' A cell whose Value is Nothing is written as an empty field. Unlike the CSV
                    ' writer, this loop has no per-cell catch, so a failing cell ends the whole save
                    ' and the function returns False.
                    outputString = Convert.ToString(Dgv.Rows(j).Cells(k).Value)
                    cellBuffer = outputString
                    Index = Dgv.Columns(k).Name

                    ' Replacing new lines in the cell with spaces
                    Do While cellBuffer.Contains(vbNewLine)
                        Z = InStr(cellBuffer, vbNewLine)
                        cellBuffer = cellBuffer.Substring(0, Z - 1) & " " & cellBuffer.Substring(Z + 1, cellBuffer.Length - Z - 1)
                    Loop
                    EvntWrFormatter(Index, FrmtCell, CellLine)
                    ' The widths pad but never cut, so a value longer than its column pushes the
                    ' rest of that line to the right.
                    SubLine = SubLine & String.Format(FrmtCell, cellBuffer) & " "
                Next
                OutputFile.WriteLine(SubLine)
                ' add space line 
                If (j + 1) Mod 25 = 0 Then
                    OutputFile.WriteLine()
                    OutputFile.WriteLine(FrmtLine)
                    OutputFile.WriteLine(RowBuffer)
                    OutputFile.WriteLine(FrmtLine)
                    OutputFile.WriteLine()
                End If
            Next
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Function for formatting event record for text file saving
    ''' </summary>
    ''' <param name="DtGrdName">Data grid view column name</param>
    ''' <param name="StrFrmt">String format for outputs</param>
    ''' <param name="SubLine">Substring for seperated line</param>
    ''' <remarks></remarks>
    Public Sub EvntWrFormatter(DtGrdName As String, ByRef StrFrmt As String, ByRef SubLine As String)
        Try
            Dim LineBuilder As New System.Text.StringBuilder    ' Line builder object
            Dim LineLength As Integer = 0                       ' Line length as integer
            Dim LineStr As String = ""                          ' Line length as string

            Select Case DtGrdName
                Case "DtGrd_Col_EventNo"
                    LineLength = 10
                Case "DtGrd_Col_Event"
                    LineLength = 55
                Case "DtGrd_Col_Date"
                    LineLength = 25
                Case "DtGrd_Col_Mode"
                    LineLength = 25
                Case "DtGrd_Col_State"
                    LineLength = 30
                Case "DtGrd_Col_GVolt"
                    LineLength = 50
                Case "DtGrd_Col_GCur"
                    LineLength = 50
                Case "DtGrd_Col_GFrq"
                    LineLength = 25
                Case "DtGrd_Col_GWatt"
                    LineLength = 30
                Case "DtGrd_Col_GPf"
                    LineLength = 25
                Case "DtGrd_Col_OilPrs"
                    LineLength = 30
                Case "DtGrd_Col_EngTemp"
                    LineLength = 30
                Case "DtGrd_Col_FlLvl"
                    LineLength = 25
                Case "DtGrd_Col_OilTemp"
                    LineLength = 30
                Case "DtGrd_Col_CnpyTemp"
                    LineLength = 30
                Case "DtGrd_Col_AmbTemp"
                    LineLength = 30
                Case "DtGrd_Col_EngSpd"
                    LineLength = 25
                Case "DtGrd_Col_BatVolt"
                    LineLength = 25
                Case "DtGrd_Col_AirDifPrs"
                    LineLength = 50
                Case "DtGrd_Col_AmbAirTemp"
                    LineLength = 30
                Case "DtGrd_Col_ExGasTemp"
                    LineLength = 30
                Case "DtGrd_Col_EngRunHours"
                    LineLength = 30
                Case "DtGrd_Col_SPN"
                    LineLength = 30
                Case "DtGrd_Col_FMI"
                    LineLength = 30
                Case "DtGrd_Col_MVolt"
                    LineLength = 50
                Case "DtGrd_Col_MFrq"
                    LineLength = 25
                Case "DtGrd_Col_ChrgVlt"
                    LineLength = 25
            End Select

            ' For example, "DtGrd_Col_EventNo" gives "{0,10}", which right-aligns in 10
            ' characters, with a separator of 10 '=' signs. A name not listed leaves LineLength at
            ' 0, which means no padding and an empty separator.
            StrFrmt = "{0," & LineLength.ToString & "}"             ' Line template for format cell
            ' StringBuilder.Insert with a count inserts the string that many times.
            SubLine = LineBuilder.Insert(0, "=", LineLength).ToString    ' Adding sub line according to format

        Catch ex As Exception
            If ManuelDebug Then MsgBox("EvntWrFormatter() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region
End Class
End Namespace
