' Handles operator actions on the device form: confirmed counter resets, simulated front-panel key
' presses, setting the device clock, and logo and language uploads. Every device write goes
' through shared MBVariable state. A caller first sets the data value, address and block fields,
' then calls Glb_WriteSingleRegister or Glb_WriteMultiRegister, so those fields must be set before
' each write. A language upload runs in two steps: ReadLngFromFile picks a file and parses it with
' LanguagesLoadToLang into LngWriteBufTmp and MBVariable.PrmTypInfo. Only if that succeeds does
' UploadLanguage call WriteLngToDevice.
Imports System
Imports System.IO
Imports System.Threading.Thread
Imports System.Xml.XPath
Imports System.Math
Imports System.Data.SqlClient
Imports System.Management
Imports System.Deployment.Application
Imports Microsoft.VisualBasic
Imports System.EventArgs

Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Resources


Namespace D9001D
Partial Public Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every counter-reset handler below follows the same pattern and differs only in its prompt
    ''' text, the value put in MBRegisterDataVar and the first SetMBVars argument (8196 or 8197).
    ''' Each value is a single bit (1, 2, 16, 32, 64, &amp;H2000, &amp;H4000). To add a new reset,
    ''' copy a handler and change only that value and address pair.
    ''' </summary>
    Private Sub Btn_Counters_ServB_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim msg As String

        msg = "AHchg Counter Reset"

        ' Nothing is written unless the user presses OK. Cancel or closing the box leaves the
        ' device untouched. The caption comes from languageDict, but the prompt text itself is a
        ' fixed English string.
        If MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Dim iret As Byte
            Try
                iret = 0

                ' The data value must be stored before SetMBVars and the write call, because
                ' Glb_WriteSingleRegister takes its payload from this shared field.
                MBVariable.MBRegisterDataVar = 1
                MBVariable.SetMBVars(8196, 1, 1)      ' Service B
                iret = MBVariable.Glb_WriteSingleRegister()

                If iret = 1 Then

                Else

                End If

            Catch ex As Exception
                Dim bGenerateErrMsg As Boolean = False
                If bGenerateErrMsg Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                End If
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Same as the Service B reset, but writes value 2 to the same address.
    ''' </summary>
    Private Sub Btn_Counters_ServC_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim msg As String

        msg = "AHdch Counter Reset"

        If MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Dim iret As Byte

            Try
                iret = 0

                MBVariable.MBRegisterDataVar = 2
                MBVariable.SetMBVars(8196, 1, 1)
                iret = MBVariable.Glb_WriteSingleRegister()

                If iret = 1 Then

                Else

                End If

            Catch ex As Exception
                Dim bGenerateErrMsg As Boolean = False
                If bGenerateErrMsg Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                End If
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Uses address 8197 rather than 8196, so the bit value 16 is written to the other register.
    ''' </summary>
    Private Sub Btn_Counters_ServD_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim msg As String

        msg = "Service D Counter Reset"

        If MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Dim iret As Byte

            Try
                iret = 0

                MBVariable.MBRegisterDataVar = 16
                MBVariable.SetMBVars(8197, 1, 1)
                iret = MBVariable.Glb_WriteSingleRegister()

                If iret = 1 Then

                Else

                End If

            Catch ex As Exception
                Dim bGenerateErrMsg As Boolean = False
                If bGenerateErrMsg Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                End If
            End Try

        End If

    End Sub

    Private Sub Btn_Counters_ServE_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim msg As String

        msg = "Service E Counter Reset"

        If MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Dim iret As Byte

            Try
                iret = 0

                MBVariable.MBRegisterDataVar = 32
                MBVariable.SetMBVars(8197, 1, 1)
                iret = MBVariable.Glb_WriteSingleRegister()

                If iret = 1 Then

                Else

                End If

            Catch ex As Exception
                Dim bGenerateErrMsg As Boolean = False
                If bGenerateErrMsg Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                End If
            End Try

        End If

    End Sub

    ''' <summary>
    ''' This handler writes value 1, the same value as the Service B reset. The two are told apart
    ''' only by the address, which is 8197 here and 8196 there.
    ''' </summary>
    Private Sub Btn_Counters_ServicesAll_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim msg As String

        msg = "All Services Counter Reset"

        If MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Dim iret As Byte

            Try
                iret = 0

                MBVariable.MBRegisterDataVar = 1
                MBVariable.SetMBVars(8197, 1, 1)
                iret = MBVariable.Glb_WriteSingleRegister()

                If iret = 1 Then

                Else

                End If

            Catch ex As Exception
                Dim bGenerateErrMsg As Boolean = False
                If bGenerateErrMsg Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                End If
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Writes bit value 64 to address 8196.
    ''' </summary>
    Private Sub Btn_Counters_RunHour_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim msg As String

        msg = "DcLoadKwhCounter Counter Reset"

        If MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Dim iret As Byte

            Try
                iret = 0

                MBVariable.MBRegisterDataVar = 64
                MBVariable.SetMBVars(8196, 1, 1)
                iret = MBVariable.Glb_WriteSingleRegister()

                If iret = 1 Then

                Else

                End If

            Catch ex As Exception
                Dim bGenerateErrMsg As Boolean = False
                If bGenerateErrMsg Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                End If
            End Try

        End If

    End Sub

    Private Sub Btn_Counters_LoadHour_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim msg As String

        msg = "MnsOff Counter Reset"

        If MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Dim iret As Byte

            Try
                iret = 0

                ' The values &H2000 (8192) and &H4000 (16384) in the next handler are again single
                ' bits for address 8196.
                MBVariable.MBRegisterDataVar = &H2000    '8192  'AutoLoad_Hour
                MBVariable.SetMBVars(8196, 1, 1)
                iret = MBVariable.Glb_WriteSingleRegister()

                If iret = 1 Then
                Else
                End If

            Catch ex As Exception
                Dim bGenerateErrMsg As Boolean = False
                If bGenerateErrMsg Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                End If
            End Try

        End If

    End Sub


    Private Sub Btn_Counters_MotorStarHour_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim msg As String

        msg = "MnsOn Hour Counter Reset"

        If MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Dim iret As Byte

            Try
                iret = 0

                MBVariable.MBRegisterDataVar = &H4000   '16384  'AutoStart_Hour
                MBVariable.SetMBVars(8196, 1, 1)
                iret = MBVariable.Glb_WriteSingleRegister()

                If iret = 1 Then

                Else

                End If

            Catch ex As Exception
                Dim bGenerateErrMsg As Boolean = False
                If bGenerateErrMsg Then
                    MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                End If
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Shared entry point for the panel buttons. It records the key code in MBVariable.SimButton
    ''' before sending it. A code of 0 is ignored, so nothing is written for it.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UInt16)

        Try
            If ButIx > 0 Then
                MBVariable.SimButton = ButIx
                Call SendSimulateButton(MBVariable.SimButton)
            End If

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Writes the key code to address 8193 with a single-register write. Only MBDtAddrVar is set
    ''' here, not through SetMBVars as the reset handlers do. Any write failure is caught and
    ''' dropped, so the caller gets no result.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UInt16)
        Try

            MBVariable.MBRegisterDataVar = ButIx
            MBVariable.MBDtAddrVar = 8193
            MBVariable.Glb_WriteSingleRegister()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The panel key codes are single bits: Right 128, Left 256, Up 512, Down 1024. The Run
    ''' handler's 4112 is 4096 + 16, so it sets two bits at once.
    ''' </summary>
    Private Sub Btn_Pnl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Up.Click
        Call PrepareSimButton(512)
    End Sub

    ''' <summary>
    ''' MouseDown and MouseUp swap the background between image index 1 (pressed) and index 0
    ''' (released). The Click event then sends the key. Left and Right use the MenuMns and MenuPls
    ''' image sets.
    ''' </summary>
    Private Sub Btn_Pnl_Up_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            Me.Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Up_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Me.Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Left.Click
        Call PrepareSimButton(256)
    End Sub


    Private Sub Btn_Pnl_Left_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
        Try
            Me.Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Left_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
        Try
            Me.Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Down.Click
        Call PrepareSimButton(1024)
    End Sub


    Private Sub Btn_Pnl_Down_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            Me.Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Down_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Me.Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Right.Click
        Call PrepareSimButton(128)
    End Sub


    Private Sub Btn_Pnl_Right_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseDown
        Try
            Me.Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_Pnl_Right_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
        Try
            Me.Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends 4112 through the same path as the arrow keys, including the non-zero check in
    ''' PrepareSimButton.
    ''' </summary>
    Private Sub Btn_Pnl_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call PrepareSimButton(4112)
    End Sub

    Private Sub Btn_Cnfg_Mdl_TimeAdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        Call SetDeviceTime()
    End Sub

    ' Set Device time function
    Private Sub SetDeviceTime()
        ' Builds seven words in the order year, month, day, weekday, hour, minute, second, and
        ' writes them as one block starting at &H1400.
        Try
            Dim i As Integer
            Dim CfgMdlTmBuf(6) As UInt16

            ' When the PC-time radio button is checked, the local clock is read once into TmNow,
            ' so all fields come from the same instant. Otherwise the date comes from one picker
            ' and the time of day from another.
            If RdBtn_Cnfg_MdPcTm.Checked Then

                Dim TmNow As DateTime = Now
                ' The year is stored as an offset from 2000. For example, a year of 2025 is sent
                ' as 25. A year before 2000 would give a negative number, which cannot convert to
                ' UInt16, so the exception is caught and nothing is written.
                CfgMdlTmBuf(0) = TmNow.Year - 2000
                CfgMdlTmBuf(1) = TmNow.Month
                CfgMdlTmBuf(2) = TmNow.Day
                ' DayOfWeek is converted from the .NET enum, which counts Sunday as 0 through
                ' Saturday as 6.
                CfgMdlTmBuf(3) = TmNow.DayOfWeek
                CfgMdlTmBuf(4) = TmNow.Hour
                CfgMdlTmBuf(5) = TmNow.Minute
                CfgMdlTmBuf(6) = TmNow.Second
            Else
                CfgMdlTmBuf(0) = DtTmPckr_Cnfg_MdDate.Value.Year - 2000
                CfgMdlTmBuf(1) = DtTmPckr_Cnfg_MdDate.Value.Month
                CfgMdlTmBuf(2) = DtTmPckr_Cnfg_MdDate.Value.Day
                CfgMdlTmBuf(3) = DtTmPckr_Cnfg_MdDate.Value.DayOfWeek
                ' Hour, minute and second come from the time picker, independently of the date
                ' picker above.
                CfgMdlTmBuf(4) = DtTmPckr_Cnfg_MdTime.Value.Hour
                CfgMdlTmBuf(5) = DtTmPckr_Cnfg_MdTime.Value.Minute
                CfgMdlTmBuf(6) = DtTmPckr_Cnfg_MdTime.Value.Second
            End If

            ' The buffer must be copied into MBVariable.MBWrRegBuf before the multi-register
            ' write, because the write reads from that shared buffer.
            For i = 0 To 6
                MBVariable.MBWrRegBuf(i) = CfgMdlTmBuf(i)
            Next
            ' Seven words in one block match the seven buffer entries. Changing the number of
            ' fields means changing MBWordOfBlckVar to match.
            MBVariable.MBDtAddrVar = &H1400 '5120  'RTC_Year
            MBVariable.MBWordOfBlckVar = 7
            MBVariable.MBNumOfBlckVar = 1
            MBVariable.Glb_WriteMultiRegister()
        Catch ex As Exception
            Dim bGenerateErrMsg As Boolean = False
            If bGenerateErrMsg Then
                MsgBox("SetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    Private Sub UploadLogoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLogoToolStripMenuItem.Click

        ' Each click creates a fresh frmLogo, keeps a reference in MBVariable.FrmLogo, and shows
        ' it modally, so this handler blocks until the dialog closes.
        MBVariable.FrmLogo = New frmLogo
        MBVariable.FrmLogo.ShowDialog()
    End Sub


    Private Sub UploadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLanguageToolStripMenuItem.Click

        Call UploadLanguage()

    End Sub


    ''' <summary>
    ''' This sub used to upload language from a language file and send it to Device
    ''' </summary>
    Private Sub UploadLanguage()
        Dim rdFromFileOK As Boolean = False

        ' Read language information from file
        rdFromFileOK = ReadLngFromFile(rdFromFileOK)
        ' The write to the device happens only after a fully checked file has filled
        ' LngWriteBufTmp. A cancelled dialog, a wrong size, a bad checksum or a read error all
        ' return False and stop here.
        If rdFromFileOK = True Then
            '  if rdFromFileOK = true then continue the process
            WriteLngToDevice()
        Else
            ' if file  not select or  Check file error --
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' This sub is used to Read language from file
    ''' </summary>
    ''' <param name="rdFromFileOK">Check if this file language is Open ok</param>
    ''' <value>Boolean value, True = Open file done ,False = file read error </value>
    Private Function ReadLngFromFile(ByVal rdFromFileOK As Boolean) As Boolean

        ' Save the status of the main buttons
        Btn_RdFrmFile.Enabled = False

        ' The toolbar item's previous state is kept in the shared MBVariable.BtMdTlStrpMnItmSts,
        ' while the three buttons keep theirs in locals. All four are restored after the Try
        ' block, so they come back even when the file read throws.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim Btn_RdFrmDevSts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim Btn_WrToDevSts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        Dim Btn_WrToFileSts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Try
            ' Open file to read Language
            Dim FileOpenDlg As New OpenFileDialog
            With FileOpenDlg
                .Title = languageDict("ParametersLoadFromFile")         ' This title show at top of window 
                .Filter = "Language File (*.lang)|*.lang"                ' This used to select type of files to open
                .AddExtension = True                                    ' This adds the extension automatically
                .FilterIndex = 1                                        ' This determine which filter used at start
                .RestoreDirectory = True
                .InitialDirectory = LangFilePathStr                    ' The default path on open window
                ' FileSaveTime is stamped before the dialog opens, whether or not the user picks a
                ' file.
                FileSaveTime = Now
                If .ShowDialog = DialogResult.OK Then
                    ' The parsed words go into LngWriteBufTmp by reference. rdFromFileOK becomes
                    ' True only here. It starts from the value passed in, which UploadLanguage
                    ' passes as False.
                    If LanguagesLoadToLang(.FileName, LngWriteBufTmp) Then
                        TlStrp_ReadState.Text = languageDict("LngReadFromFileOK")  'Language Read from File OK"
                        rdFromFileOK = True
                    Else

                    End If
                    ' This parameters used to get read path 
                    Dim FiletoOpen As FileInfo
                    ' The folder is remembered in LangFilePathStr and My.Settings.CnfgPrmPath
                    ' whenever the user presses OK, even if the file then fails validation, so the
                    ' next dialog opens in the same place.
                    FiletoOpen = New FileInfo(.FileName)
                    LangFilePathStr = FiletoOpen.DirectoryName
                    My.Settings.CnfgPrmPath = LangFilePathStr
                End If
            End With
        Catch ex As Exception
            Dim bGenerateErrMsg As Boolean = False
            If bGenerateErrMsg Then
                MessageBox.Show("ReadLngFromFile() --> " & vbCrLf & ex.Message, "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        ' Btn_RdFrmFile is always re-enabled rather than restored, because its earlier state was
        ' never saved.
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
        Btn_WrToDev.Enabled = Btn_WrToDevSts
        Btn_WrToFile.Enabled = Btn_WrToFileSts
        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

        Return rdFromFileOK

    End Function

    ''' <summary>
    ''' This function used to Load language Setting to MB Data register
    ''' </summary>
    ''' <param name="filename">File name</param>
    ''' <param name="DataBuf">passed a ushort array</param>
    Public Function LanguagesLoadToLang(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        ' Reads a binary language file of 3 header words, then 16384 data words, then a 32-bit
        ' checksum, all little-endian as BinaryReader reads them. It returns True only if the
        ' stored checksum equals the sum of all 16387 words. DataBuf must hold at least 16384
        ' elements and PrmTypInfo at least 3. If not, the exception path reports the error and
        ' returns False.
        Dim OpenFileOK As Boolean = False
        Dim WordCheckSum As Integer = 0
        Dim tMem As UInt16 = 0
        Dim iCnt As Integer = 0
        Try
            Using FileLng As New FileStream(filename, FileMode.Open, FileAccess.Read)
            Using BinReader As New System.IO.BinaryReader(FileLng)
            WordCheckSum = 0
            tMem = 0
            Dim ix As Integer = 0

            ' 32778 bytes is 3 × 2 + 16384 × 2 + 4. Checking the size first means the fixed number
            ' of reads below can never run past the end of the file.
            If FileLng.Length = 32778 Then
                For ix = 0 To 2
                    ' The three header words go straight into the shared MBVariable.PrmTypInfo,
                    ' before the checksum is known. That is why every failure path clears that
                    ' array.
                    tMem = BinReader.ReadUInt16
                    WordCheckSum = WordCheckSum + tMem
                    MBVariable.PrmTypInfo(ix) = tMem
                Next
                ' Each data word is written into DataBuf as it is read. On a checksum mismatch
                ' these words stay in the buffer, and only the False result tells the caller not
                ' to use them.
                For iCnt = 0 To 16383
                    tMem = BinReader.ReadUInt16()
                    WordCheckSum = WordCheckSum + tMem
                    DataBuf(iCnt) = tMem
                Next
                ' The sum cannot overflow Integer: at most 16387 × 65535 = 1,073,922,045. Masking
                ' with &HFFFFFFFF (which is -1 as an Integer) leaves the value unchanged. For
                ' example, header words 1, 2, 3 with all data words 0 need a stored checksum of 6.
                If BinReader.ReadUInt32() = Convert.ToUInt32(WordCheckSum And (&HFFFFFFFF)) Then
                    OpenFileOK = True
                Else
                    OpenFileOK = False
                    ' The message box is shown here, inside the parser, so callers such as
                    ' ReadLngFromFile do not report the bad file themselves.
                    Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), Microsoft.VisualBasic.MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                OpenFileOK = False
                Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), Microsoft.VisualBasic.MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            End If
            BinReader.Close()
            FileLng.Close()
            End Using
            End Using

        Catch ex As Exception
            ' Any open or read error, such as a missing file, a locked file or an undersized
            ' DataBuf, ends up here. The user sees the exception text, the header info is cleared
            ' and the method returns False.
            MsgBox(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
            Return False
        End Try

        ' Reached only when the file was opened. The result is True only when both the size and
        ' the checksum checks passed.
        Return OpenFileOK

    End Function

End Class
End Namespace
