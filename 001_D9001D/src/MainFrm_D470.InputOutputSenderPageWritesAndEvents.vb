' Fills the form's configuration page from parameter structures already held in fields (CnfgIOPrm,
' CnfgInStr1Prm, CnfgSnd01Prm, CnfgSnd23Prm) and copies each sender table into SndTable. Each
' digital input word is decoded by ParseInputData into separate fields, and each field sets one
' combo box through SetCmbBxIndex. Output and LED words go straight to SetCmbBxIndex with no
' decoding. The sender methods pass every table through the shared ModBusRam.SndUsr_Define buffer
' before storing it in one plane of SndTable. The event buttons only raise request flags, and
' EventWriteToFile saves the event grid to a CSV or text file chosen by the user.
Imports Microsoft.Win32
Imports System.IO
Imports System.Management
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.ComponentModel.Design
Imports System.Windows
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form


#Region "Input Output Functions"

    ''' <summary>
    ''' Handles inputs 1 to 6 in the same way. Input n reads the packed word
    ''' CnfgIOPrm.DigINParam(n-1), so input 3 reads element 2. ParseInputData splits that word into
    ''' function, latch, alarm, sample, contact, switch and delay fields, and each field becomes the
    ''' selected index of its matching combo box. For inputs 1 to 5 the label text comes from a
    ''' separate structure, CnfgInStr1Prm. Input 6 is parsed, but its result is not written to any
    ''' control.
    ''' </summary>
    Private Sub SetPageStdInConfig()

        Dim InpIndx As UShort
        ' This one structure is reused for every input, and each ParseInputData call replaces its
        ' contents.
        Dim INDatStruct As INDataPars

        ' DIG Input 01 Parameters
        InpIndx = CnfgIOPrm.DigINParam(0)
        'Parse Input Data
        INDatStruct = ParseInputData(InpIndx)
        ' The seven fields come out of the single parsed word, so they only agree with each other
        ' if they are read from the same ParseInputData result.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, INDatStruct.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, INDatStruct.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, INDatStruct.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, INDatStruct.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, INDatStruct.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, INDatStruct.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, INDatStruct.InpDly)



        ' The stored label is a character array, and ChrToStr turns it into the string shown in
        ' the masked text box.
        Mskd_TxtBx_Cnfg_DigIN01.Text = ChrToStr(CnfgInStr1Prm.DigIN01Str)


        ' DIG Input 02 Parameters
        InpIndx = CnfgIOPrm.DigINParam(1)
        'Parse Input Data
        INDatStruct = ParseInputData(InpIndx)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, INDatStruct.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, INDatStruct.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, INDatStruct.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, INDatStruct.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, INDatStruct.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, INDatStruct.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, INDatStruct.InpDly)
        Mskd_TxtBx_Cnfg_DigIN02.Text = ChrToStr(CnfgInStr1Prm.DigIN02Str)


        ' DIG Input 03 Parameters
        InpIndx = CnfgIOPrm.DigINParam(2)
        'Parse Input Data
        INDatStruct = ParseInputData(InpIndx)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, INDatStruct.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, INDatStruct.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, INDatStruct.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, INDatStruct.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, INDatStruct.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, INDatStruct.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, INDatStruct.InpDly)
        Mskd_TxtBx_Cnfg_DigIN03.Text = ChrToStr(CnfgInStr1Prm.DigIN03Str)


        ' DIG Input 04 Parameters
        InpIndx = CnfgIOPrm.DigINParam(3)
        'Parse Input Data
        INDatStruct = ParseInputData(InpIndx)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, INDatStruct.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, INDatStruct.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, INDatStruct.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, INDatStruct.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, INDatStruct.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, INDatStruct.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, INDatStruct.InpDly)
        Mskd_TxtBx_Cnfg_DigIN04.Text = ChrToStr(CnfgInStr1Prm.DigIN04Str)


        ' DIG Input 05 Parameters
        InpIndx = CnfgIOPrm.DigINParam(4)

        'Parse Input Data
        INDatStruct = ParseInputData(InpIndx)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN05, INDatStruct.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN05, INDatStruct.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN05, INDatStruct.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN05, INDatStruct.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN05, INDatStruct.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN05, INDatStruct.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN05, INDatStruct.InpDly)
        Mskd_TxtBx_Cnfg_DigIN05.Text = ChrToStr(CnfgInStr1Prm.DigIN05Str)


        ' DIG Input 06 Parameters

        InpIndx = CnfgIOPrm.DigINParam(5)

        'Parse Input Data
        INDatStruct = ParseInputData(InpIndx)


    End Sub

    ''' <summary>
    ''' The raw values of outputs 1 and 2 are used directly as combo indexes, with no parse step
    ''' like the one the inputs use.
    ''' </summary>
    Private Sub SetPageStdOutConfig()

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT01, CnfgIOPrm.DigOUTParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT02, CnfgIOPrm.DigOUTParam(1))

    End Sub


    ''' <summary>
    ''' Extension outputs 9 to 40 read DigOUTParam(8) to DigOUTParam(39), so output n uses element
    ''' n-1. For example, DigOUT25 reads element 24. Elements 2 to 7 are not read here.
    ''' </summary>
    Private Sub SetPageExtOutConfig()

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT09, CnfgIOPrm.DigOUTParam(8))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT10, CnfgIOPrm.DigOUTParam(9))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT11, CnfgIOPrm.DigOUTParam(10))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT12, CnfgIOPrm.DigOUTParam(11))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT13, CnfgIOPrm.DigOUTParam(12))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT14, CnfgIOPrm.DigOUTParam(13))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT15, CnfgIOPrm.DigOUTParam(14))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT16, CnfgIOPrm.DigOUTParam(15))

        ' The second group of eight, outputs 17 to 24, reads elements 16 to 23.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT17, CnfgIOPrm.DigOUTParam(16))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT18, CnfgIOPrm.DigOUTParam(17))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT19, CnfgIOPrm.DigOUTParam(18))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT20, CnfgIOPrm.DigOUTParam(19))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT21, CnfgIOPrm.DigOUTParam(20))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT22, CnfgIOPrm.DigOUTParam(21))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT23, CnfgIOPrm.DigOUTParam(22))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT24, CnfgIOPrm.DigOUTParam(23))

        ' Outputs 25 to 32 read elements 24 to 31.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT25, CnfgIOPrm.DigOUTParam(24))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT26, CnfgIOPrm.DigOUTParam(25))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT27, CnfgIOPrm.DigOUTParam(26))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT28, CnfgIOPrm.DigOUTParam(27))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT29, CnfgIOPrm.DigOUTParam(28))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT30, CnfgIOPrm.DigOUTParam(29))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT31, CnfgIOPrm.DigOUTParam(30))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT32, CnfgIOPrm.DigOUTParam(31))


        ' The last group, outputs 33 to 40, reads elements 32 to 39, so DigOUTParam needs at least
        ' 40 elements or the call raises an index error.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT33, CnfgIOPrm.DigOUTParam(32))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT34, CnfgIOPrm.DigOUTParam(33))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT35, CnfgIOPrm.DigOUTParam(34))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT36, CnfgIOPrm.DigOUTParam(35))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT37, CnfgIOPrm.DigOUTParam(36))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT38, CnfgIOPrm.DigOUTParam(37))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT39, CnfgIOPrm.DigOUTParam(38))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT40, CnfgIOPrm.DigOUTParam(39))

    End Sub


    ''' <summary>
    ''' LED 1 and LED 2 take their combo indexes directly from LEDParam(0) and LEDParam(1).
    ''' </summary>
    Private Sub SetPageLedOutConfig()

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed01, CnfgIOPrm.LEDParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed02, CnfgIOPrm.LEDParam(1))

    End Sub

#End Region

#Region "Sender Configuration Functions"

    ''' <summary>
    ''' Loads sender 1 into plane 0 of SndTable. Snd0Table is a flat array of 16 pairs: row r is at
    ''' elements 2r and 2r+1, so row 3 uses elements 6 and 7. The rows pass through
    ''' ModBusRam.SndUsr_Define, which every sender method overwrites. After several of these
    ''' methods run, that buffer holds only the last sender's table, while SndTable keeps all of
    ''' them.
    ''' </summary>
    Private Sub SetPageSnd1Config()

        Dim SndCnt As Integer
        Dim SndTypIndx As UShort
        Dim SndTypStruct As SndTypDataPars

        Try

            ' Sender 1 Parameters

            SndTypIndx = CnfgSnd01Prm.Snd0TypParam
            'Parse Data
            SndTypStruct = ParseSndData(SndTypIndx)

            ' The first loop fills the shared buffer, and the second loop copies it into SndTable.
            ' If an exception occurs during the first loop, the second loop never runs and
            ' SndTable keeps its old contents.
            For SndCnt = 0 To 15

                ModBusRam.SndUsr_Define(SndCnt, 0) = CnfgSnd01Prm.Snd0Table(2 * SndCnt)

                ' In the second column, values of zero or more are copied unchanged. A negative
                ' value is lowered by one before storing, so -5 is stored as -6. Only sender 1
                ' applies this step.
                If (CnfgSnd01Prm.Snd0Table(2 * SndCnt + 1) >= 0) Then

                    ModBusRam.SndUsr_Define(SndCnt, 1) = CnfgSnd01Prm.Snd0Table(2 * SndCnt + 1)

                Else

                    ' If the stored value is already at the bottom of the Short range, subtracting
                    ' one goes out of range and CShort throws OverflowException. The Catch block
                    ' then stops the copy, and the remaining rows are left unfilled.
                    ModBusRam.SndUsr_Define(SndCnt, 1) = CShort(CnfgSnd01Prm.Snd0Table(2 * SndCnt + 1) - 1)

                End If

            Next

            For SndCnt = 0 To 15

                SndTable(0, SndCnt, 0) = ModBusRam.SndUsr_Define(SndCnt, 0)
                SndTable(0, SndCnt, 1) = ModBusRam.SndUsr_Define(SndCnt, 1)

            Next

        Catch ex As Exception

            ' The condition is always false, so the message never appears and any exception is
            ' dropped without notice.
            If (1 = 0) Then

                MsgBox("SetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

        End Try


    End Sub

    ''' <summary>
    ''' Loads sender 2 from CnfgSnd01Prm.Snd1Table into plane 1 of SndTable. The pair layout is the
    ''' same as sender 1, but both columns are copied with no adjustment for negative values.
    ''' </summary>
    Private Sub SetPageSnd2Config()

        Dim SndCnt As Integer
        Dim SndTypIndx As UShort
        Dim SndTypStruct As SndTypDataPars


        Try

            ' Sender 2 Parameters
            SndTypIndx = CnfgSnd01Prm.Snd1TypParam
            'Parse Data
            SndTypStruct = ParseSndData(SndTypIndx)

            For SndCnt = 0 To 15

                ModBusRam.SndUsr_Define(SndCnt, 0) = CnfgSnd01Prm.Snd1Table(2 * SndCnt)
                ModBusRam.SndUsr_Define(SndCnt, 1) = CnfgSnd01Prm.Snd1Table(2 * SndCnt + 1)

            Next

            For SndCnt = 0 To 15

                SndTable(1, SndCnt, 0) = ModBusRam.SndUsr_Define(SndCnt, 0)
                SndTable(1, SndCnt, 1) = ModBusRam.SndUsr_Define(SndCnt, 1)

            Next

        Catch ex As Exception

            ' This is always false, so failures in sender 2 are never reported.
            If (1 = 0) Then

                MsgBox("SetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

        End Try


    End Sub

    ''' <summary>
    ''' Loads sender 3 from CnfgSnd23Prm.Snd2Table into plane 2 of SndTable. Both columns are copied
    ''' unchanged, and the shared buffer is again overwritten.
    ''' </summary>
    Private Sub SetPageSnd3Config()

        Dim SndCnt As Integer
        Dim SndTypIndx As UShort
        Dim SndTypStruct As SndTypDataPars

        Try

            ' Sender 3 Parameters
            SndTypIndx = CnfgSnd23Prm.Snd2TypParam
            'Parse Data
            SndTypStruct = ParseSndData(SndTypIndx)

            For SndCnt = 0 To 15

                ModBusRam.SndUsr_Define(SndCnt, 0) = CnfgSnd23Prm.Snd2Table(2 * SndCnt)
                ModBusRam.SndUsr_Define(SndCnt, 1) = CnfgSnd23Prm.Snd2Table(2 * SndCnt + 1)

            Next

            For SndCnt = 0 To 15

                SndTable(2, SndCnt, 0) = ModBusRam.SndUsr_Define(SndCnt, 0)
                SndTable(2, SndCnt, 1) = ModBusRam.SndUsr_Define(SndCnt, 1)

            Next

        Catch ex As Exception

            If (1 = 0) Then

                MsgBox("SetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

        End Try


    End Sub

    ''' <summary>
    ''' Loads sender 4 from CnfgSnd23Prm.Snd3Table into plane 3 of SndTable. The 16 pairs are copied
    ''' without adjustment through the same shared buffer.
    ''' </summary>
    Private Sub SetPageSnd4Config()

        Dim SndCnt As Integer
        Dim SndTypIndx As UShort
        Dim SndTypStruct As SndTypDataPars

        Try

            ' Sender 4 Parameters
            SndTypIndx = CnfgSnd23Prm.Snd3TypParam
            'Parse Data
            SndTypStruct = ParseSndData(SndTypIndx)

            For SndCnt = 0 To 15

                ModBusRam.SndUsr_Define(SndCnt, 0) = CnfgSnd23Prm.Snd3Table(2 * SndCnt)
                ModBusRam.SndUsr_Define(SndCnt, 1) = CnfgSnd23Prm.Snd3Table(2 * SndCnt + 1)

            Next

            For SndCnt = 0 To 15

                SndTable(3, SndCnt, 0) = ModBusRam.SndUsr_Define(SndCnt, 0)
                SndTable(3, SndCnt, 1) = ModBusRam.SndUsr_Define(SndCnt, 1)

            Next

        Catch ex As Exception

            If (1 = 0) Then

                MsgBox("SetPageSnd4Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

        End Try


    End Sub

#End Region

#Region "Event Functions"

    ''' <summary>
    ''' Does nothing unless AllEvntEnb is set. Otherwise it queues request type 7 with the fast
    ''' response flag, and performs no communication itself. The type is assigned before
    ''' RequestPending is raised, so the pending flag is never set while an old type is still in
    ''' place.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Read.Click

        If AllEvntEnb Then

            RequestType = 7
            RequestPending = True
            FastRqstRspns = True

        End If

    End Sub

    ''' <summary>
    ''' Simply calls GetAllEvents.
    ''' </summary>
    Private Sub EventRead()

        GetAllEvents()

    End Sub

    ''' <summary>
    ''' Asks the user for a file name and saves the DtGrdVw_Event grid as CSV or as text, depending
    ''' on the filter chosen. After a save that reports success, the folder is stored in
    ''' EvntRcrdPathStr and My.Settings, and the next dialog starts in that folder.
    ''' </summary>
    Private Sub EventWriteToFile()

        Dim ClmCnt As Integer
        Dim FlNm As String
        Dim FlPth As String
        Dim SvFil As SaveFileDialog
        Dim SvFlStrm As StreamWriter
        Dim EvntDatLine As String
        Dim FiNfo As FileInfo
        Try

            SvFil = New SaveFileDialog
            Dim HdrLne(DtGrdVw_Event.ColumnCount) As String
            With SvFil


                .Title = languageDict("EventsSaveToFile")
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                ' This starts in the folder of the last successful save, because EvntRcrdPathStr
                ' is updated further down.
                .InitialDirectory = EvntRcrdPathStr

                FileSaveTime = Now
                ' The name combines the slave address padded to three digits (address 5 gives
                ' ID005) with the current time in ddMMyy and HHmmss form. FileSaveTime keeps that
                ' time after this method returns.
                .FileName = "EventRecord_DKM470_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
            End With

            If SvFil.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' After the dialog closes, FilterIndex holds the user's choice: 1 selects CSV, and
                ' any other value uses the text writer.
                If SvFil.FilterIndex = 1 Then

                    Dim Data_save As Boolean = EventListSaveToCSV(SvFil.FileName, DtGrdVw_Event)

                    ' The folder is remembered only when the writer returns True. A failed save
                    ' leaves the previous folder setting unchanged.
                    If (Data_save = True) Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))
                        FiNfo = New System.IO.FileInfo(SvFil.FileName)
                        EvntRcrdPathStr = FiNfo.DirectoryName
                        My.Settings.EvntRcrdPath = EvntRcrdPathStr
                    End If
                Else

                    ' This is the text branch. It has the same success handling as the CSV branch.
                    Dim Data_save As Boolean = EventListSaveToText(SvFil.FileName, DtGrdVw_Event)

                    If (Data_save = True) Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))
                        FiNfo = New System.IO.FileInfo(SvFil.FileName)
                        EvntRcrdPathStr = FiNfo.DirectoryName
                        My.Settings.EvntRcrdPath = EvntRcrdPathStr
                    End If
                End If
            End If

            SvFil.Dispose()
            SvFil = Nothing

        Catch ex As Exception

            ' The condition is always false, so errors from the dialog or the writers are never
            ' shown to the user.
            If (0 = 1) Then

                MsgBox("EventWriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

        End Try


    End Sub

    ''' <summary>
    ''' Does nothing unless AllEvntEnb is set. Otherwise it queues request type 8 with the fast
    ''' response flag, setting the type before RequestPending just as the read button does.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Write_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Write.Click

        If AllEvntEnb Then

            RequestType = 8
            RequestPending = True
            FastRqstRspns = True

        End If

    End Sub

#End Region

End Class
End Namespace
