' Gathers the form's configuration pages into shared parameter structures and serialises them for
' the device. It packs and unpacks 16-bit input and sensor type words as bit fields, and converts
' between strings and byte buffers. It also loads and saves a fixed-size parameter file protected
' by an additive checksum. GetAllPageCnfgData drives the collection: the GetPage readers fill the
' structures first, then the InitGetCnfg calls run. Most methods catch every exception and return
' a zeroed or empty result instead of raising. Their message boxes sit behind a constant False
' condition, so those failures pass silently.
Imports System
Imports System.Math
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Threading.Thread
Imports System.Security.Permissions
Imports System.Security.AccessControl
Imports System.Threading.Timer
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Win32.SafeHandles
Imports D9001D.MBVariable
Imports D9001D.DataBase
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the two LED output combo box selections as plain indices. If a box has no selection,
    ''' SelectedIndex is -1 and CUShort throws; the first slot may already be written by then, and
    ''' the second is left unchanged.
    ''' </summary>
    Private Sub GetPageLedOutConfig()
        Try
            CnfgIOPrm.LEDParam(0) = CUShort(CmbBx_Cnfg_Fnc_DigOUTLed01.SelectedIndex)
            CnfgIOPrm.LEDParam(1) = CUShort(CmbBx_Cnfg_Fnc_DigOUTLed02.SelectedIndex)

        Catch ex As Exception
            If False Then MsgBox("GetPageLedOutConfig() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the first sensor's type word and table. Only UnUsed is set explicitly; every other
    ''' field keeps the initial value of a new SndTypDataPars, and RevParseSndData packs whatever
    ''' those fields hold.
    ''' </summary>
    Private Sub GetPageSnd1Config()
        Dim IniCnt As Integer
        Dim ParsUnit As New SndTypDataPars
        Dim SndData As UShort
        Try
            ParsUnit.UnUsed = 0
            SndData = RevParseSndData(ParsUnit)

            CnfgSnd01Prm.Snd0TypParam = SndData

            ' Flattens the 16 rows of SndTable for sensor 0 into a 32-entry interleaved table. Row
            ' i fills slots 2i and 2i+1, so row 3 lands in entries 6 and 7.
            For IniCnt = 0 To 15
                CnfgSnd01Prm.Snd0Table(2 * IniCnt) = SndTable(0, IniCnt, 0)
                CnfgSnd01Prm.Snd0Table(2 * IniCnt + 1) = SndTable(0, IniCnt, 1)
            Next
            ' The name and both alarm text buffers are overwritten with spaces in place, keeping
            ' their existing lengths.
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " "c)
        Catch ex As Exception
            If False Then MsgBox("GetPageSnd1Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the first sensor, using SndTable row 1 and the Snd1 fields of CnfgSnd01Prm.
    ''' </summary>
    Private Sub GetPageSnd2Config()
        Dim IniCnt As Integer
        Dim ParsUnit As New SndTypDataPars
        Dim SndData As UShort
        Try
            ParsUnit.UnUsed = 0
            SndData = RevParseSndData(ParsUnit)

            CnfgSnd01Prm.Snd1TypParam = SndData

            For IniCnt = 0 To 15
                CnfgSnd01Prm.Snd1Table(2 * IniCnt) = SndTable(1, IniCnt, 0)
                CnfgSnd01Prm.Snd1Table(2 * IniCnt + 1) = SndTable(1, IniCnt, 1)
            Next
            FlushToChr(CnfgSnd01Prm.Snd1NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " "c)
        Catch ex As Exception
            If False Then MsgBox("GetPageSnd2Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps again, using SndTable row 2 and the Snd2 fields of the second structure,
    ''' CnfgSnd23Prm.
    ''' </summary>
    Private Sub GetPageSnd3Config()
        Dim IniCnt As Integer
        Dim ParsUnit As New SndTypDataPars
        Dim SndData As UShort
        Try
            ParsUnit.UnUsed = 0
            SndData = RevParseSndData(ParsUnit)

            CnfgSnd23Prm.Snd2TypParam = SndData

            For IniCnt = 0 To 15
                CnfgSnd23Prm.Snd2Table(2 * IniCnt) = SndTable(2, IniCnt, 0)
                CnfgSnd23Prm.Snd2Table(2 * IniCnt + 1) = SndTable(2, IniCnt, 1)
            Next
            FlushToChr(CnfgSnd23Prm.Snd2NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " "c)
        Catch ex As Exception
            If False Then MsgBox("GetPageSnd3Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps using SndTable row 3 and the Snd3 fields of CnfgSnd23Prm.
    ''' </summary>
    Private Sub GetPageSnd4Config()
        Dim IniCnt As Integer
        Dim ParsUnit As New SndTypDataPars
        Dim SndData As UShort
        Try
            ParsUnit.UnUsed = 0
            SndData = RevParseSndData(ParsUnit)

            CnfgSnd23Prm.Snd3TypParam = SndData

            For IniCnt = 0 To 15
                CnfgSnd23Prm.Snd3Table(2 * IniCnt) = SndTable(3, IniCnt, 0)
                CnfgSnd23Prm.Snd3Table(2 * IniCnt + 1) = SndTable(3, IniCnt, 1)
            Next
            FlushToChr(CnfgSnd23Prm.Snd3NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3HighAlrmStr, " "c)
        Catch ex As Exception
            If False Then MsgBox("GetPageSnd4Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    '=======================================================================================================================
    Private Function ParseInputData(ByVal Val As UInt16) As INDataPars
        ' Unpacks a 16-bit input configuration word from the low bit upward. Bits 0-6 are InpFunc,
        ' bit 7 is LatchTyp, 8-9 AlarmTyp, 10-11 SmplTyp, 12 ContcTyp, 13 SwtchTyp and 14-15
        ' InpDly. For example, &H8A85 gives InpFunc 5, LatchTyp 1, AlarmTyp 2, SmplTyp 2, ContcTyp
        ' 0, SwtchTyp 0 and InpDly 2.
        Dim Prs1 As UInt16
        Dim OutDatPars As INDataPars

        Try

            Prs1 = Val

            OutDatPars.InpFunc = &H7F And Prs1
            ' Each field is masked off and then shifted out, so the next mask always reads from
            ' bit 0.
            Prs1 = Prs1 >> 7

            OutDatPars.LatchTyp = &H1 And Prs1
            Prs1 = Prs1 >> 1

            OutDatPars.AlarmTyp = &H3 And Prs1
            Prs1 = Prs1 >> 2

            OutDatPars.SmplTyp = &H3 And Prs1
            Prs1 = Prs1 >> 2

            OutDatPars.ContcTyp = &H1 And Prs1
            Prs1 = Prs1 >> 1

            OutDatPars.SwtchTyp = &H1 And Prs1
            Prs1 = Prs1 >> 1

            OutDatPars.InpDly = &H3 And Prs1

            ParseInputData = OutDatPars

        Catch ex As Exception
            If False Then MsgBox("ParseInputData() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' On any exception, every field is zeroed, giving the same result as parsing the value
            ' 0.
            OutDatPars.InpFunc = 0
            OutDatPars.LatchTyp = 0
            OutDatPars.AlarmTyp = 0
            OutDatPars.SmplTyp = 0
            OutDatPars.ContcTyp = 0
            OutDatPars.SwtchTyp = 0
            OutDatPars.InpDly = 0
            ParseInputData = OutDatPars
        End Try
    End Function

    ''' <summary>
    ''' Inverse of ParseInputData, using the same bit layout. Each field is shifted into place and
    ''' masked to its own bit range, so the terms never overlap and += acts as a bitwise OR. Packing
    ''' the fields from the &amp;H8A85 example rebuilds &amp;H8A85.
    ''' </summary>
    Private Function RevParseInputData(ByVal Strctr As INDataPars) As UShort
        Dim ParsOutDat As UInt16
        Try
            ParsOutDat = 0

            With Strctr

                ParsOutDat = Strctr.InpFunc And &H7F
                ParsOutDat += (Strctr.LatchTyp << 7) And &H80
                ParsOutDat += (Strctr.AlarmTyp << 8) And &H300
                ParsOutDat += (Strctr.SmplTyp << 10) And &HC00
                ParsOutDat += (Strctr.ContcTyp << 12) And &H1000
                ParsOutDat += (Strctr.SwtchTyp << 13) And &H2000
                ParsOutDat += (Strctr.InpDly << 14) And &HC000

                RevParseInputData = ParsOutDat
            End With
        Catch ex As Exception
            If False Then MsgBox("RevParseInputData() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Any failure yields 0 rather than a partially built word.
            RevParseInputData = 0
        End Try
    End Function
    '=======================================================================================================================
    Private Function ParseSndData(ByVal Val As UInt16) As SndTypDataPars
        ' Unpacks a 16-bit sensor type word. Bits 0-3 are SndTyp, 4-6 UnUsed, 7 AlarmLvl, 8-9
        ' AlarmHnd and 10-11 AlarmOpn. The top four single bits are LoAlrm (12), LoWarn (13),
        ' HiAlrm (14) and HiWarn (15). For example, &HC123 gives SndTyp 3, UnUsed 2, AlarmLvl 0,
        ' AlarmHnd 1, AlarmOpn 0, LoAlrm 0, LoWarn 0, HiAlrm 1 and HiWarn 1.
        Dim Prs1 As UInt16
        Dim OutDatPars As SndTypDataPars
        Try

            Prs1 = Val

            OutDatPars.SndTyp = &HF And Prs1
            Prs1 = Prs1 >> 4

            OutDatPars.UnUsed = &H7 And Prs1
            Prs1 = Prs1 >> 3

            OutDatPars.AlarmLvl = &H1 And Prs1
            Prs1 = Prs1 >> 1

            OutDatPars.AlarmHnd = &H3 And Prs1
            Prs1 = Prs1 >> 2

            OutDatPars.AlarmOpn = &H3 And Prs1
            Prs1 = Prs1 >> 2

            OutDatPars.LoAlrm = &H1 And Prs1
            Prs1 = Prs1 >> 1

            OutDatPars.LoWarn = &H1 And Prs1
            Prs1 = Prs1 >> 1

            OutDatPars.HiAlrm = &H1 And Prs1
            Prs1 = Prs1 >> 1

            OutDatPars.HiWarn = &H1 And Prs1

            ParseSndData = OutDatPars
        Catch ex As Exception
            If False Then MsgBox("ParseSndData() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' On failure, all nine fields are reset to 0, matching a parsed value of 0.
            OutDatPars.SndTyp = 0
            OutDatPars.UnUsed = 0
            OutDatPars.AlarmLvl = 0
            OutDatPars.AlarmHnd = 0
            OutDatPars.AlarmOpn = 0
            OutDatPars.LoAlrm = 0
            OutDatPars.LoWarn = 0
            OutDatPars.HiAlrm = 0
            OutDatPars.HiWarn = 0
            ParseSndData = OutDatPars
        End Try

    End Function

    ''' <summary>
    ''' Inverse of ParseSndData, using the same layout. The per-field masks &amp;HF, &amp;H70,
    ''' &amp;H80, &amp;H300, &amp;HC00, &amp;H1000, &amp;H2000, &amp;H4000 and &amp;H8000 are
    ''' disjoint and together cover all 16 bits.
    ''' </summary>
    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UInt16
        Dim ParsOutDat As UInt16
        Try
            ParsOutDat = 0

            With Strctr

                ParsOutDat = Strctr.SndTyp And &HF
                ParsOutDat += (Strctr.UnUsed << 4) And &H70
                ParsOutDat += (Strctr.AlarmLvl << 7) And &H80
                ParsOutDat += (Strctr.AlarmHnd << 8) And &H300
                ParsOutDat += (Strctr.AlarmOpn << 10) And &HC00
                ParsOutDat += (Strctr.LoAlrm << 12) And &H1000
                ParsOutDat += (Strctr.LoWarn << 13) And &H2000
                ParsOutDat += (Strctr.HiAlrm << 14) And &H4000
                ParsOutDat += (Strctr.HiWarn << 15) And &H8000

                RevParseSndData = ParsOutDat
            End With
        Catch ex As Exception
            If False Then MsgBox("RevParseSndData() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            RevParseSndData = 0
        End Try


    End Function
    '=======================================================================================================================
    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String
        ' Maps each byte to a character with Chr and appends it, so the string has one character
        ' per byte. An empty array gives "". Bytes above 127 go through the current ANSI code
        ' page, as Chr does.
        Dim Cnt As Integer
        Dim StrData As String
        Try
            StrData = ""
            For Cnt = 0 To ChrBuf.Length - 1
                StrData += Chr(ChrBuf(Cnt))
            Next
            ChrToStr = StrData
        Catch ex As Exception
            If False Then MsgBox("ChrToStr() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ChrToStr = ""
        End Try
    End Function

    ''' <summary>
    ''' Converts each character with Asc into a byte array of the same length. An empty string
    ''' produces a zero-length array, since ReDim with upper bound -1 is allowed.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()
        Dim Cnt As Integer
        Dim ChrData As Byte
        Dim ChrBuf() As Byte
        Try
            ReDim ChrBuf(LcdStr.Length - 1)
            For Cnt = 1 To LcdStr.Length
                ' Asc returns an Integer. A character whose code is above 255 cannot be stored in
                ' a Byte, which throws and sends control to the Catch.
                ChrData = Asc(Mid(LcdStr, Cnt, 1))
                ChrBuf(Cnt - 1) = ChrData
            Next
            StrToChr = ChrBuf
        Catch ex As Exception
            If False Then MsgBox("StrToChr() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' On a conversion failure, the result is an all-zero array of the string's length
            ' instead of the partly filled buffer.
            ReDim StrToChr(LcdStr.Length - 1)
        End Try
    End Function

    ''' <summary>
    ''' Overwrites every element of an existing buffer with the code of FlsChr. The array's length
    ''' and identity stay the same; only its contents change.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)
        Dim Cnt As Integer
        Try
            For Cnt = 0 To ChrBuf.Length - 1
                ChrBuf(Cnt) = Asc(FlsChr)
            Next
        Catch ex As Exception
            If False Then MsgBox("FlushToChr() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the unit label pair by searching SndTyp for localized type words. The first match
    ''' wins: pressure uses row 0 of SetUnitLblStr, temperature row 1, and percentage or fuel level
    ''' row 2. Any other type gets "---" for both labels.
    ''' </summary>
    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)
        Dim TmpStr1 As String
        Dim TmpStr2 As String

        Try
            ' InStr returns the 1-based position or 0, so any match counts as True here.
            If InStr(SndTyp, languageDict("Pressure")) Then
                TmpStr1 = SetUnitLblStr(0)(0)
                TmpStr2 = SetUnitLblStr(0)(1)
            ElseIf InStr(SndTyp, languageDict("Temperature")) Then
                TmpStr1 = SetUnitLblStr(1)(0)
                TmpStr2 = SetUnitLblStr(1)(1)
            ElseIf InStr(SndTyp, languageDict("Percentage")) <> 0 Or InStr(SndTyp, languageDict("FuelLevel")) <> 0 Then
                TmpStr1 = SetUnitLblStr(2)(0)
                TmpStr2 = SetUnitLblStr(2)(1)
            Else
                TmpStr1 = "---"
                TmpStr2 = "---"
            End If

        Catch ex As Exception
            If False Then MsgBox("MainFrm_D500/SetValLblUnitSndCntrl() : ---> " + vbNewLine + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    '=======================================================================================================================

    Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)

        Try
            ' Slots 1, 129, 257 and so on are 128 apart. Checksum k (for k = 1 to 15) goes to slot
            ' 1 + 128*(k-1), so k = 9 lands at 1025. ChckSumBuf(0) is not used.
            Select Case Sts
                Case True
                    MBWrRegBuf(1) = ChckSumBuf(1)
                    MBWrRegBuf(129) = ChckSumBuf(2)
                    MBWrRegBuf(257) = ChckSumBuf(3)
                    MBWrRegBuf(385) = ChckSumBuf(4)
                    MBWrRegBuf(513) = ChckSumBuf(5)
                    MBWrRegBuf(641) = ChckSumBuf(6)
                    MBWrRegBuf(769) = ChckSumBuf(7)
                    MBWrRegBuf(897) = ChckSumBuf(8)
                    MBWrRegBuf(1025) = ChckSumBuf(9)
                    MBWrRegBuf(1153) = ChckSumBuf(10)
                    MBWrRegBuf(1281) = ChckSumBuf(11)
                    MBWrRegBuf(1409) = ChckSumBuf(12)
                    MBWrRegBuf(1537) = ChckSumBuf(13)
                    MBWrRegBuf(1665) = ChckSumBuf(14)
                    MBWrRegBuf(1793) = ChckSumBuf(15)

                ' Clears exactly the same 15 slots that the True branch fills.
                Case False
                    MBWrRegBuf(1) = 0
                    MBWrRegBuf(129) = 0
                    MBWrRegBuf(257) = 0
                    MBWrRegBuf(385) = 0
                    MBWrRegBuf(513) = 0
                    MBWrRegBuf(641) = 0
                    MBWrRegBuf(769) = 0
                    MBWrRegBuf(897) = 0
                    MBWrRegBuf(1025) = 0
                    MBWrRegBuf(1153) = 0
                    MBWrRegBuf(1281) = 0
                    MBWrRegBuf(1409) = 0
                    MBWrRegBuf(1537) = 0
                    MBWrRegBuf(1665) = 0
                    MBWrRegBuf(1793) = 0
            End Select

        Catch ex As Exception
            If False Then MsgBox("SetWrRegBufChckSum() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    '=======================================================================================================================
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        ' Reads a parameter file laid out as 3 header words into PrmTypInfo, then 2048 data words
        ' into DataBuf, then a UInt32 checksum. All values are little-endian, as BinaryReader
        ' reads them. The checksum is the plain sum of all 2051 words. DataBuf must hold at least
        ' 2048 elements. It returns True only when the checksum matches.
        Dim TempResult As Boolean = False
        Dim PrmFileStrem As System.IO.FileStream
        Dim PrmReadr As System.IO.BinaryReader
        Dim Chcksum As Integer
        Dim CnfgCunt As Integer
        Dim DataCnt As UShort
        Dim InitCnt As Integer
        Dim AdrsCunt As Integer

        Try

            PrmFileStrem = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            PrmReadr = New System.IO.BinaryReader(PrmFileStrem)

            Chcksum = 0
            DataCnt = 0
            CnfgCunt = 0


            ' The minimum size is 6 + 4096 + 4 = 4106 bytes. Longer files are accepted, and any
            ' bytes after the checksum are ignored.
            If PrmFileStrem.Length >= (6 + 4096 + 4) Then

                For InitCnt = 0 To 2
                    DataCnt = PrmReadr.ReadUInt16()
                    ' The largest possible sum is 2051 * 65535 = 134,412,285, which fits in an
                    ' Integer. The sum therefore stays non-negative, and the CUInt comparison is
                    ' exact. For example, header words 1, 2 and 3 with all-zero data must store a
                    ' checksum of 6.
                    Chcksum += DataCnt
                    PrmTypInfo(InitCnt) = DataCnt
                Next

                For AdrsCunt = 0 To 2047
                    DataCnt = PrmReadr.ReadUInt16()
                    Chcksum += DataCnt
                    DataBuf(AdrsCunt) = DataCnt
                Next

                If PrmReadr.ReadUInt32 = CUInt(Chcksum And &HFFFFFFFF) Then
                    TempResult = True
                Else
                    TempResult = False
                    ' On a mismatch, PrmTypInfo is cleared, but DataBuf keeps the words already
                    ' read from the rejected file.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                TempResult = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            PrmReadr.Close()
            PrmFileStrem.Close()
        Catch ex As Exception
            MsgBox(languageDict("ParametersLoadFromFile") + vbNewLine + ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            ' An open, read or short-read error also clears PrmTypInfo and returns False. The
            ' stream is closed here because the normal Close calls were skipped.
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If PrmFileStrem IsNot Nothing Then PrmFileStrem.Close()
            PrmtrsLoadToPrm = False
            Exit Function
        End Try

        PrmtrsLoadToPrm = TempResult
    End Function

    ''' <summary>
    ''' Writes the same layout PrmtrsLoadToPrm expects: 3 PrmTypInfo words, 2048 DataBuf words, then
    ''' their sum as a UInt32. This lets a saved file pass the loader's checksum. FileMode.Create
    ''' truncates any existing file before writing.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        Dim PrmFileStrem As System.IO.FileStream = Nothing
        Dim PrmWrtr As System.IO.BinaryWriter
        Dim Chcksum As Integer
        Dim CnfgCnt As Integer
        Dim InitCnt As Integer

        Try

            PrmFileStrem = New System.IO.FileStream(filename, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            PrmWrtr = New System.IO.BinaryWriter(PrmFileStrem)

            Chcksum = 0

            For InitCnt = 0 To 2
                Chcksum += PrmTypInfo(InitCnt)
                PrmWrtr.Write(PrmTypInfo(InitCnt))
            Next

            For CnfgCnt = 0 To 2047
                Chcksum += DataBuf(CnfgCnt)
                PrmWrtr.Write(DataBuf(CnfgCnt))
            Next
            ' The checksum is accumulated in the same order and the same way as in the loader, so
            ' both sides agree on its value.
            PrmWrtr.Write(CUInt(Chcksum And &HFFFFFFFF))

            PrmWrtr.Close()
            PrmFileStrem.Close()
        Catch ex As Exception
            ' If writing fails after the file was created, the file is closed, but it keeps
            ' whatever was written up to that point. The function then returns False.
            If PrmFileStrem IsNot Nothing Then
                Try
                    PrmFileStrem.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            PrmtrsSaveToPrm = False
            Exit Function
        End Try
        PrmtrsSaveToPrm = True
    End Function
    '=======================================================================================================================

    Private Sub GetAllPageCnfgData()
        ' The page readers run before the InitGetCnfg calls, so those calls see the structures
        ' already refreshed from the pages. All calls share one Try, so an exception escaping any
        ' call skips every call after it.
        Try
            GetPageModuleConfig()
            GetPageElcConfig()
            GetPageEngineConfig()
            GetPageCommConfig()
            GetPageStdInConfig()
            GetPageStdOutConfig()
            GetPageExtOutConfig()
            GetPageLedOutConfig()

            GetPageSnd1Config()
            GetPageSnd2Config()
            GetPageSnd3Config()
            GetPageSnd4Config()

            InitGetCnfgPrgPrm()
            InitGetCnfgElcPrm()
            InitGetCnfgEngPrm()
            InitGetCnfgExtrPrm()
            InitGetCnfgIOPrm()
            InitGetCnfgSnd01Prm()
            InitGetCnfgSnd23Prm()
            InitGetCnfgSnd45Prm()
            InitGetCnfgSnd67Prm()
            InitGetCnfgCommPrm()
            InitGetCnfgSynPrm()
            InitGetCnfgInStr1Prm()
            InitGetCnfgInStr2Prm()
            InitGetCnfgInStr3Prm()
            InitGetCnfgInStr4Prm()

        Catch ex As Exception
            If False Then MsgBox("GetAllPageCnfgData() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the connection controls into DevConStatus: the Modbus address and TCP port, the
    ''' Ethernet flag, the network, gateway, subnet and three user IP addresses (one octet per
    ''' control), and the RS-485 flag and baud index. A control value above 255 makes CByte throw,
    ''' which leaves the remaining fields unchanged.
    ''' </summary>
    Public Sub GetDevConStatus()
        Try
            DevConStatus.SlvAddrs = CByte(NumUpDwn_Cnfg_ModBusAdr.Value)
            DevConStatus.MbTcpPort = CInt(NumUpDwn_Cnfg_ModBusTcpPort.Value)
            DevConStatus.EthrntEnb = ChckBx_Cnfg_EthrntEnb.Checked
            DevConStatus.NetworkIp(0) = CByte(NumUpDwn_Cnfg_NtwIpOct1.Value)
            DevConStatus.NetworkIp(1) = CByte(NumUpDwn_Cnfg_NtwIpOct2.Value)
            DevConStatus.NetworkIp(2) = CByte(NumUpDwn_Cnfg_NtwIpOct3.Value)
            DevConStatus.NetworkIp(3) = CByte(NumUpDwn_Cnfg_NtwIpOct4.Value)
            DevConStatus.GateWayIp(0) = CByte(NumUpDwn_Cnfg_GwyIpOct1.Value)
            DevConStatus.GateWayIp(1) = CByte(NumUpDwn_Cnfg_GwyIpOct2.Value)
            DevConStatus.GateWayIp(2) = CByte(NumUpDwn_Cnfg_GwyIpOct3.Value)
            DevConStatus.GateWayIp(3) = CByte(NumUpDwn_Cnfg_GwyIpOct4.Value)

            DevConStatus.SubnetMask(0) = CByte(NumUpDwn_Cnfg_SubMskOct1.Value)
            DevConStatus.SubnetMask(1) = CByte(NumUpDwn_Cnfg_SubMskOct2.Value)
            DevConStatus.SubnetMask(2) = CByte(NumUpDwn_Cnfg_SubMskOct3.Value)
            DevConStatus.SubnetMask(3) = CByte(NumUpDwn_Cnfg_SubMskOct4.Value)

            DevConStatus.UserIPNumber1(0) = CByte(NumUpDwn_Cnfg_UsrIp1Oct1.Value)
            DevConStatus.UserIPNumber1(1) = CByte(NumUpDwn_Cnfg_UsrIp1Oct2.Value)
            DevConStatus.UserIPNumber1(2) = CByte(NumUpDwn_Cnfg_UsrIp1Oct3.Value)
            DevConStatus.UserIPNumber1(3) = CByte(NumUpDwn_Cnfg_UsrIp1Oct4.Value)

            DevConStatus.UserIPNumber2(0) = CByte(NumUpDwn_Cnfg_UsrIp2Oct1.Value)
            DevConStatus.UserIPNumber2(1) = CByte(NumUpDwn_Cnfg_UsrIp2Oct2.Value)
            DevConStatus.UserIPNumber2(2) = CByte(NumUpDwn_Cnfg_UsrIp2Oct3.Value)
            DevConStatus.UserIPNumber2(3) = CByte(NumUpDwn_Cnfg_UsrIp2Oct4.Value)

            DevConStatus.UserIPNumber3(0) = CByte(NumUpDwn_Cnfg_UsrIp3Oct1.Value)
            DevConStatus.UserIPNumber3(1) = CByte(NumUpDwn_Cnfg_UsrIp3Oct2.Value)
            DevConStatus.UserIPNumber3(2) = CByte(NumUpDwn_Cnfg_UsrIp3Oct3.Value)
            DevConStatus.UserIPNumber3(3) = CByte(NumUpDwn_Cnfg_UsrIp3Oct4.Value)

            DevConStatus.Rs485Enb = ChckBx_Cnfg_Rs485Enb.Checked
            ' The raw combo index is stored, so having no selection gives -1.
            DevConStatus.Rs485BaudIx = CmbBx_Cnfg_Rs485_Baud.SelectedIndex

        Catch ex As Exception
            If False Then MsgBox("GetDevConStatus() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    '=======================================================================================================================

End Class
End Namespace
