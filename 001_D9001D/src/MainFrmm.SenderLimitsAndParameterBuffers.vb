' Fits the eight senders' alarm and warning controls to the limits found in the sender table, and
' sets each sender's unit labels from its type name. Also writes or clears the block checksums in
' the Modbus write buffer, and loads or saves parameter files that end in an additive checksum.
' Finally it pulls every configuration page and copies the connection settings into DevConStatus.
' The limit method leaves raw limits in SndMinValBuf and SndMaxValBuf. Loading fills PrmTypInfo,
' which saving writes back out, so a save after a load keeps the file's type words. Most methods
' swallow exceptions silently, because their message boxes sit behind a constant False test.
Imports System.IO

Namespace D9001D
Partial Public Class MainFrmm
    Inherits Form

#Region "Subs"
#Region "Methodes"
    ''' <summary>
    ''' Asks MinValFnc and MaxValFnc for the raw limits of the sender at SndIx in SndTable and
    ''' stores them unscaled in SndMinValBuf and SndMaxValBuf. It then sets the four threshold
    ''' controls so their ranges are staggered by one step. The trackbars take raw units and the
    ''' numeric boxes take tenths. For example, min 0 and max 100 give HighAlrm 0.3..10.0, HighWarn
    ''' 0.2..9.9, LowWarn 0.1..9.8 and LowAlrm 0.0..9.7, with trackbars 3..100, 2..99, 1..98 and
    ''' 0..97. Each threshold can therefore always sit one step apart from its neighbours.
    ''' </summary>
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer)
        Try
            Dim LoSndMinVal As Integer = 0
            Dim LoSndVal As Decimal = 0
            LoSndMinVal = MinValFnc(Me.SndTable, SndIx)
            SndMinValBuf(SndIx) = LoSndMinVal
            ' VB's "/" always divides in floating point, so a raw 15 becomes 1.5 here, not 1. The
            ' numeric boxes show tenths of the raw table value.
            LoSndVal = LoSndMinVal / 10

            Dim HiSndMaxVal As Integer = 0
            Dim HiSndVal As Decimal = 0
            HiSndMaxVal = MaxValFnc(Me.SndTable, SndIx)
            SndMaxValBuf(SndIx) = HiSndMaxVal
            HiSndVal = HiSndMaxVal / 10
            ' Only 0 to 7 map to controls; any other index still updates both buffers above but
            ' changes no control.
            Select Case SndIx
                Case 0
                    ' Each numeric box's maximum is lowered by 0.1 per level below high alarm,
                    ' matching the one-unit steps on the trackbars below.
                    NumUpDwn_HighAlrm_Snd1.Maximum = HiSndVal

                    NumUpDwn_HighWarn_Snd1.Maximum = HiSndVal - 0.1D

                    NumUpDwn_LowWarn_Snd1.Maximum = HiSndVal - 0.2D

                    NumUpDwn_LowAlrm_Snd1.Maximum = HiSndVal - 0.3D

                    TrckBr_HighAlrm_Snd1.Maximum = HiSndMaxVal
                    TrckBr_HighWarn_Snd1.Maximum = HiSndMaxVal - 1
                    TrckBr_LowWarn_Snd1.Maximum = HiSndMaxVal - 2
                    TrckBr_LowAlrm_Snd1.Maximum = HiSndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd1.Minimum = LoSndVal + 0.3D
                    NumUpDwn_HighWarn_Snd1.Minimum = LoSndVal + 0.2D
                    NumUpDwn_LowWarn_Snd1.Minimum = LoSndVal + 0.1D
                    NumUpDwn_LowAlrm_Snd1.Minimum = LoSndVal

                    ' Minimums rise by one raw step per level above low alarm, mirroring the
                    ' maximum offsets, so every trackbar spans the same width of max minus min
                    ' minus 3.
                    TrckBr_HighAlrm_Snd1.Minimum = LoSndMinVal + 3
                    TrckBr_HighWarn_Snd1.Minimum = LoSndMinVal + 2
                    TrckBr_LowWarn_Snd1.Minimum = LoSndMinVal + 1
                    TrckBr_LowAlrm_Snd1.Minimum = LoSndMinVal

                Case 1

                    NumUpDwn_HighAlrm_Snd2.Maximum = HiSndVal
                    NumUpDwn_HighWarn_Snd2.Maximum = HiSndVal - 0.1D
                    NumUpDwn_LowWarn_Snd2.Maximum = HiSndVal - 0.2D
                    NumUpDwn_LowAlrm_Snd2.Maximum = HiSndVal - 0.3D

                    TrckBr_HighAlrm_Snd2.Maximum = HiSndMaxVal
                    TrckBr_HighWarn_Snd2.Maximum = HiSndMaxVal - 1
                    TrckBr_LowWarn_Snd2.Maximum = HiSndMaxVal - 2
                    TrckBr_LowAlrm_Snd2.Maximum = HiSndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd2.Minimum = LoSndVal + 0.3D
                    NumUpDwn_HighWarn_Snd2.Minimum = LoSndVal + 0.2D
                    NumUpDwn_LowWarn_Snd2.Minimum = LoSndVal + 0.1D
                    NumUpDwn_LowAlrm_Snd2.Minimum = LoSndVal

                    TrckBr_HighAlrm_Snd2.Minimum = LoSndMinVal + 3
                    TrckBr_HighWarn_Snd2.Minimum = LoSndMinVal + 2
                    TrckBr_LowWarn_Snd2.Minimum = LoSndMinVal + 1
                    TrckBr_LowAlrm_Snd2.Minimum = LoSndMinVal

                Case 2

                    NumUpDwn_HighAlrm_Snd3.Maximum = HiSndVal

                    NumUpDwn_HighWarn_Snd3.Maximum = HiSndVal - 0.1D

                    NumUpDwn_LowWarn_Snd3.Maximum = HiSndVal - 0.2D

                    NumUpDwn_LowAlrm_Snd3.Maximum = HiSndVal - 0.3D

                    TrckBr_HighAlrm_Snd3.Maximum = HiSndMaxVal
                    TrckBr_HighWarn_Snd3.Maximum = HiSndMaxVal - 1
                    TrckBr_LowWarn_Snd3.Maximum = HiSndMaxVal - 2
                    TrckBr_LowAlrm_Snd3.Maximum = HiSndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd3.Minimum = LoSndVal + 0.3D
                    NumUpDwn_HighWarn_Snd3.Minimum = LoSndVal + 0.2D
                    NumUpDwn_LowWarn_Snd3.Minimum = LoSndVal + 0.1D
                    NumUpDwn_LowAlrm_Snd3.Minimum = LoSndVal

                    TrckBr_HighAlrm_Snd3.Minimum = LoSndMinVal + 3
                    TrckBr_HighWarn_Snd3.Minimum = LoSndMinVal + 2
                    TrckBr_LowWarn_Snd3.Minimum = LoSndMinVal + 1
                    TrckBr_LowAlrm_Snd3.Minimum = LoSndMinVal

                Case 3

                    NumUpDwn_HighAlrm_Snd4.Maximum = HiSndVal

                    NumUpDwn_HighWarn_Snd4.Maximum = HiSndVal - 0.1D

                    NumUpDwn_LowWarn_Snd4.Maximum = HiSndVal - 0.2D

                    NumUpDwn_LowAlrm_Snd4.Maximum = HiSndVal - 0.3D

                    TrckBr_HighAlrm_Snd4.Maximum = HiSndMaxVal
                    TrckBr_HighWarn_Snd4.Maximum = HiSndMaxVal - 1
                    TrckBr_LowWarn_Snd4.Maximum = HiSndMaxVal - 2
                    TrckBr_LowAlrm_Snd4.Maximum = HiSndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd4.Minimum = LoSndVal + 0.3D
                    NumUpDwn_HighWarn_Snd4.Minimum = LoSndVal + 0.2D
                    NumUpDwn_LowWarn_Snd4.Minimum = LoSndVal + 0.1D
                    NumUpDwn_LowAlrm_Snd4.Minimum = LoSndVal

                    TrckBr_HighAlrm_Snd4.Minimum = LoSndMinVal + 3
                    TrckBr_HighWarn_Snd4.Minimum = LoSndMinVal + 2
                    TrckBr_LowWarn_Snd4.Minimum = LoSndMinVal + 1
                    TrckBr_LowAlrm_Snd4.Minimum = LoSndMinVal

                Case 4

                    NumUpDwn_HighAlrm_Snd5.Maximum = HiSndVal

                    NumUpDwn_HighWarn_Snd5.Maximum = HiSndVal - 0.1D

                    NumUpDwn_LowWarn_Snd5.Maximum = HiSndVal - 0.2D

                    NumUpDwn_LowAlrm_Snd5.Maximum = HiSndVal - 0.3D

                    TrckBr_HighAlrm_Snd5.Maximum = HiSndMaxVal
                    TrckBr_HighWarn_Snd5.Maximum = HiSndMaxVal - 1
                    TrckBr_LowWarn_Snd5.Maximum = HiSndMaxVal - 2
                    TrckBr_LowAlrm_Snd5.Maximum = HiSndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd5.Minimum = LoSndVal + 0.3D
                    NumUpDwn_HighWarn_Snd5.Minimum = LoSndVal + 0.2D
                    NumUpDwn_LowWarn_Snd5.Minimum = LoSndVal + 0.1D
                    NumUpDwn_LowAlrm_Snd5.Minimum = LoSndVal

                    TrckBr_HighAlrm_Snd5.Minimum = LoSndMinVal + 3
                    TrckBr_HighWarn_Snd5.Minimum = LoSndMinVal + 2
                    TrckBr_LowWarn_Snd5.Minimum = LoSndMinVal + 1
                    TrckBr_LowAlrm_Snd5.Minimum = LoSndMinVal

                Case 5

                    NumUpDwn_HighAlrm_Snd6.Maximum = HiSndVal

                    NumUpDwn_HighWarn_Snd6.Maximum = HiSndVal - 0.1D

                    NumUpDwn_LowWarn_Snd6.Maximum = HiSndVal - 0.2D

                    NumUpDwn_LowAlrm_Snd6.Maximum = HiSndVal - 0.3D

                    TrckBr_HighAlrm_Snd6.Maximum = HiSndMaxVal
                    TrckBr_HighWarn_Snd6.Maximum = HiSndMaxVal - 1
                    TrckBr_LowWarn_Snd6.Maximum = HiSndMaxVal - 2
                    TrckBr_LowAlrm_Snd6.Maximum = HiSndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd6.Minimum = LoSndVal + 0.3D
                    NumUpDwn_HighWarn_Snd6.Minimum = LoSndVal + 0.2D
                    NumUpDwn_LowWarn_Snd6.Minimum = LoSndVal + 0.1D
                    NumUpDwn_LowAlrm_Snd6.Minimum = LoSndVal

                    TrckBr_HighAlrm_Snd6.Minimum = LoSndMinVal + 3
                    TrckBr_HighWarn_Snd6.Minimum = LoSndMinVal + 2
                    TrckBr_LowWarn_Snd6.Minimum = LoSndMinVal + 1
                    TrckBr_LowAlrm_Snd6.Minimum = LoSndMinVal

                Case 6

                    NumUpDwn_HighAlrm_Snd7.Maximum = HiSndVal

                    NumUpDwn_HighWarn_Snd7.Maximum = HiSndVal - 0.1D

                    NumUpDwn_LowWarn_Snd7.Maximum = HiSndVal - 0.2D

                    NumUpDwn_LowAlrm_Snd7.Maximum = HiSndVal - 0.3D

                    TrckBr_HighAlrm_Snd7.Maximum = HiSndMaxVal
                    TrckBr_HighWarn_Snd7.Maximum = HiSndMaxVal - 1
                    TrckBr_LowWarn_Snd7.Maximum = HiSndMaxVal - 2
                    TrckBr_LowAlrm_Snd7.Maximum = HiSndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd7.Minimum = LoSndVal + 0.3D
                    NumUpDwn_HighWarn_Snd7.Minimum = LoSndVal + 0.2D
                    NumUpDwn_LowWarn_Snd7.Minimum = LoSndVal + 0.1D
                    NumUpDwn_LowAlrm_Snd7.Minimum = LoSndVal

                    TrckBr_HighAlrm_Snd7.Minimum = LoSndMinVal + 3
                    TrckBr_HighWarn_Snd7.Minimum = LoSndMinVal + 2
                    TrckBr_LowWarn_Snd7.Minimum = LoSndMinVal + 1
                    TrckBr_LowAlrm_Snd7.Minimum = LoSndMinVal

                Case 7

                    NumUpDwn_HighAlrm_Snd8.Maximum = HiSndVal

                    NumUpDwn_HighWarn_Snd8.Maximum = HiSndVal - 0.1D

                    NumUpDwn_LowWarn_Snd8.Maximum = HiSndVal - 0.2D

                    NumUpDwn_LowAlrm_Snd8.Maximum = HiSndVal - 0.3D

                    TrckBr_HighAlrm_Snd8.Maximum = HiSndMaxVal
                    TrckBr_HighWarn_Snd8.Maximum = HiSndMaxVal - 1
                    TrckBr_LowWarn_Snd8.Maximum = HiSndMaxVal - 2
                    TrckBr_LowAlrm_Snd8.Maximum = HiSndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd8.Minimum = LoSndVal + 0.3D
                    NumUpDwn_HighWarn_Snd8.Minimum = LoSndVal + 0.2D
                    NumUpDwn_LowWarn_Snd8.Minimum = LoSndVal + 0.1D
                    NumUpDwn_LowAlrm_Snd8.Minimum = LoSndVal

                    TrckBr_HighAlrm_Snd8.Minimum = LoSndMinVal + 3
                    TrckBr_HighWarn_Snd8.Minimum = LoSndMinVal + 2
                    TrckBr_LowWarn_Snd8.Minimum = LoSndMinVal + 1
                    TrckBr_LowAlrm_Snd8.Minimum = LoSndMinVal

            End Select
        Catch ex As Exception
            ' The constant False means this message never appears. Any exception, for instance a
            ' control rejecting a range, ends the method quietly and leaves the later controls as
            ' they were.
            If False Then
                MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message,
                       MsgBoxStyle.Information,
                       MBVariable.MsgBxPrgTitleStr)
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Chooses a pair of unit strings for a sender by looking for the localized type words inside
    ''' SndTyp, then writes the pair to that sender's two unit labels. InStr returns 0 when the word
    ''' is absent, so any non-zero result counts as a match, wherever it falls in the string.
    ''' </summary>
    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)
        Dim St1 As String
        Dim St2 As String
        Try

            ' Pressure is tested first, so a type string that contains both the pressure and
            ' temperature words gets the pressure units.
            If (InStr(SndTyp, languageDict("Pressure")) <> 0) Then
                St1 = SetUnitLblStr(0)(0)
                St2 = SetUnitLblStr(0)(1)
            ElseIf (InStr(SndTyp, languageDict("Temperature")) <> 0) Then
                St1 = SetUnitLblStr(1)(0)
                St2 = SetUnitLblStr(1)(1)
            ElseIf (InStr(SndTyp, languageDict("Percentage")) <> 0 Or InStr(SndTyp, languageDict("FuelLevel")) <> 0) Then
                St1 = SetUnitLblStr(2)(0)
                St2 = SetUnitLblStr(2)(1)
            Else
                ' Unrecognised types show "---" in both labels rather than keeping stale units.
                St1 = "---"
                St2 = "---"
            End If

            ' Indices outside 0 to 7 fall through, so the strings are computed but no label
            ' changes.
            Select Case SndIx
                Case 0
                    Lbl_AlrmUnit1_Snd1.Text = St1
                    Lbl_AlrmUnit2_Snd1.Text = St2
                Case 1
                    Lbl_AlrmUnit1_Snd2.Text = St1
                    Lbl_AlrmUnit2_Snd2.Text = St2
                Case 2
                    Lbl_AlrmUnit1_Snd3.Text = St1
                    Lbl_AlrmUnit2_Snd3.Text = St2
                Case 3
                    Lbl_AlrmUnit1_Snd4.Text = St1
                    Lbl_AlrmUnit2_Snd4.Text = St2
                Case 4
                    Lbl_AlrmUnit1_Snd5.Text = St1
                    Lbl_AlrmUnit2_Snd5.Text = St2
                Case 5
                    Lbl_AlrmUnit1_Snd6.Text = St1
                    Lbl_AlrmUnit2_Snd6.Text = St2
                Case 6
                    Lbl_AlrmUnit1_Snd7.Text = St1
                    Lbl_AlrmUnit2_Snd7.Text = St2
                Case 7
                    Lbl_AlrmUnit1_Snd8.Text = St1
                    Lbl_AlrmUnit2_Snd8.Text = St2
            End Select
        Catch ex As Exception
            ' Also disabled by the constant False, so lookup failures, such as a missing
            ' dictionary key, pass silently.
            If False Then
                MsgBox("MainFrmm/SetValLblUnitSndCntrl() : ---> " & vbNewLine & ex.Message,
                       MsgBoxStyle.Information,
                       MBVariable.MsgBxPrgTitleStr)
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Places the fifteen entries of ChckSumBuf, from index 1 to 15, into MBWrRegBuf at the second
    ''' word of successive 128-word blocks. Entry k lands at 1 + 128*(k-1), so entry 2 goes to 129
    ''' and entry 15 to 1793. Passing False zeroes the same fifteen slots instead. ChckSumBuf(0) and
    ''' every other buffer word are left untouched.
    ''' </summary>
    Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)
        Try
            If (Sts = True) Then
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
            Else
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
            End If
        Catch ex As Exception
            If False Then
                MsgBox("SetWrRegBufChckSum() : ---> " & ex.Message,
                       MsgBoxStyle.Information,
                       MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Reads a parameter file made of three UInt16 type words, then flLgt/2 UInt16 data words, then
    ''' a UInt32 that must equal the sum of all the preceding words. It returns True only when that
    ''' sum matches. The type words go into PrmTypInfo and the data words into DataBuf.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        PrmtrsLoadToPrm = False


        Dim fs As FileStream = Nothing
        Try
            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim reader As BinaryReader = New BinaryReader(fs)
            Dim KeyChcksm As Integer = 0
            Dim DataFromFile As UShort = 0
            Dim KeyCChrs As Integer = 0
            ' The data word count comes from getPrmFileLength rather than from the fixed 2048 that
            ' the save routine writes.
            Dim flLgt = getPrmFileLength(fs.Length)
            ' Files shorter than 3844 bytes are refused before anything is read, and PrmTypInfo is
            ' cleared.
            If fs.Length >= 3844 Then
                For KeyCChrs = 0 To 2

                    DataFromFile = reader.ReadUInt16()
                    ' The running sum stays an Integer. Even 2051 words at 65535 each stay far
                    ' below Int32 overflow, so the sum cannot wrap.
                    KeyChcksm += DataFromFile
                    PrmTypInfo(KeyCChrs) = DataFromFile
                Next
                ' The Double bound flLgt/2 - 1 is converted to Integer. Reading past the end of a
                ' short file raises an exception, which is handled by the catch below.
                For index As Integer = 0 To (flLgt / 2) - 1
                    DataFromFile = reader.ReadUInt16()
                    KeyChcksm += DataFromFile
                    ' DataBuf is overwritten before the checksum is checked, so after a False
                    ' result it may already hold the rejected file's data.
                    DataBuf(index) = DataFromFile

                Next
                ' &HFFFFFFFF is an Integer literal with every bit set, so the And leaves the
                ' non-negative sum unchanged. For example, type words 1, 2, 3 and data words 10,
                ' 20 must be followed by 36.
                If reader.ReadUInt32() = Convert.ToUInt32(KeyChcksm And &HFFFFFFFF) Then
                    PrmtrsLoadToPrm = True
                Else
                    PrmtrsLoadToPrm = False
                    ' A checksum mismatch clears only PrmTypInfo, not DataBuf, and shows the same
                    ' message as a file that is too short.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                PrmtrsLoadToPrm = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)

            End If
            reader.Close()
            fs.Close()

        Catch ex As Exception
            ' Any I/O or read failure ends up here. It shows the error, clears PrmTypInfo, closes
            ' the stream if it was opened, and returns False.
            MsgBox(languageDict("ParametersLoadFromFile") & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If fs IsNot Nothing Then fs.Close()
            Return False
        End Try
        Return PrmtrsLoadToPrm
    End Function
    ''' <summary>
    ''' Writes the layout that PrmtrsLoadToPrm reads: the three PrmTypInfo entries, exactly 2048
    ''' DataBuf words, then the UInt32 sum of all of them. DataBuf therefore needs at least 2048
    ''' elements. FileMode.Create empties any existing file first, so a failure partway leaves a
    ''' shortened file behind. The method returns False in that case.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        Dim reader As BinaryWriter
        Dim fs As FileStream = Nothing
        Try

            fs = New FileStream(filename, FileMode.Create, FileAccess.Write)
            reader = New BinaryWriter(fs)
            Dim KeyChcksm As Integer = 0
            Dim KeyCChrs As Integer = 0
            ' PrmTypInfo is written as it stands, so it holds whatever the last load left there,
            ' or zeros after a failed load.
            For KeyCChrs = 0 To 2
                KeyChcksm += PrmTypInfo(KeyCChrs)
                reader.Write(PrmTypInfo(KeyCChrs))
            Next
            For index As Integer = 0 To 2047
                KeyChcksm += DataBuf(index)
                reader.Write(DataBuf(index))
            Next
            ' The checksum is written last, so a reader can sum every earlier word and compare it
            ' with this trailing value.
            reader.Write(Convert.ToUInt32(KeyChcksm And &HFFFFFFFF))
            reader.Close()
            fs.Close()

        Catch ex As Exception
            ' The close is wrapped in its own Try, so a second failure while closing cannot hide
            ' the original error message shown next.
            If fs IsNot Nothing Then
                Try
                    fs.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Refreshes every configuration page, then runs the InitGetCnfg routines in the fixed order
    ''' shown. The first exception stops all remaining calls without any message, because the report
    ''' below is disabled.
    ''' </summary>
    Private Sub GetAllPageCnfgData()
        Try
            GetPageModuleConfig()
            GetPageGensConfig()
            GetPageMainsConfig()
            GetPageEngineConfig()
            GetPageCommConfig()
            GetPageStdInConfig()
            GetPageExtInConfig()
            GetPageStdOutConfig()
            GetPageExtOutConfig()
            GetPageLedOutConfig()
            GetPageSnd1Config()
            GetPageSnd2Config()
            GetPageSnd3Config()
            GetPageSnd4Config()
            GetPageSnd5Config()
            GetPageSnd6Config()
            GetPageSnd7Config()
            GetPageSnd8Config()
            ' The page getters all run before any InitGetCnfg routine.
            GetPageSynPrm()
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
            If False Then
                MsgBox("GetAllPageCnfgData() : ---> " & ex.Message,
                       MsgBoxStyle.Information,
                       MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Copies the Modbus slave address, TCP port, Ethernet flag, the network, gateway and subnet
    ''' octets, three user IP addresses, and the RS485 settings from the configuration controls into
    ''' DevConStatus. Each address is stored as four octet entries, indexed 0 to 3 in the order of
    ''' the Oct1 to Oct4 boxes.
    ''' </summary>
    Public Sub GetDevConStatus()
        Try
            DevConStatus.SlvAddrs = NumUpDwn_Cnfg_ModBusAdr.Value
            DevConStatus.MbTcpPort = NumUpDwn_Cnfg_ModBusTcpPort.Value
            DevConStatus.EthrntEnb = ChckBx_Cnfg_EthrntEnb.Checked
            DevConStatus.NetworkIp(0) = NumUpDwn_Cnfg_NtwIpOct1.Value
            DevConStatus.NetworkIp(1) = NumUpDwn_Cnfg_NtwIpOct2.Value
            DevConStatus.NetworkIp(2) = NumUpDwn_Cnfg_NtwIpOct3.Value
            DevConStatus.NetworkIp(3) = NumUpDwn_Cnfg_NtwIpOct4.Value
            DevConStatus.GateWayIp(0) = NumUpDwn_Cnfg_GwyIpOct1.Value
            DevConStatus.GateWayIp(1) = NumUpDwn_Cnfg_GwyIpOct2.Value
            DevConStatus.GateWayIp(2) = NumUpDwn_Cnfg_GwyIpOct3.Value
            DevConStatus.GateWayIp(3) = NumUpDwn_Cnfg_GwyIpOct4.Value
            DevConStatus.SubnetMask(0) = NumUpDwn_Cnfg_SubMskOct1.Value
            DevConStatus.SubnetMask(1) = NumUpDwn_Cnfg_SubMskOct2.Value
            DevConStatus.SubnetMask(2) = NumUpDwn_Cnfg_SubMskOct3.Value
            DevConStatus.SubnetMask(3) = NumUpDwn_Cnfg_SubMskOct4.Value
            DevConStatus.UserIPNumber1(0) = NumUpDwn_Cnfg_UsrIp1Oct1.Value
            DevConStatus.UserIPNumber1(1) = NumUpDwn_Cnfg_UsrIp1Oct2.Value
            DevConStatus.UserIPNumber1(2) = NumUpDwn_Cnfg_UsrIp1Oct3.Value
            DevConStatus.UserIPNumber1(3) = NumUpDwn_Cnfg_UsrIp1Oct4.Value
            DevConStatus.UserIPNumber2(0) = NumUpDwn_Cnfg_UsrIp2Oct1.Value
            DevConStatus.UserIPNumber2(1) = NumUpDwn_Cnfg_UsrIp2Oct2.Value
            DevConStatus.UserIPNumber2(2) = NumUpDwn_Cnfg_UsrIp2Oct3.Value
            DevConStatus.UserIPNumber2(3) = NumUpDwn_Cnfg_UsrIp2Oct4.Value
            DevConStatus.UserIPNumber3(0) = NumUpDwn_Cnfg_UsrIp3Oct1.Value
            DevConStatus.UserIPNumber3(1) = NumUpDwn_Cnfg_UsrIp3Oct2.Value
            DevConStatus.UserIPNumber3(2) = NumUpDwn_Cnfg_UsrIp3Oct3.Value
            DevConStatus.UserIPNumber3(3) = NumUpDwn_Cnfg_UsrIp3Oct4.Value
            DevConStatus.Rs485Enb = ChckBx_Cnfg_Rs485Enb.Checked
            ' A ComboBox reports -1 when nothing is selected, so Rs485BaudIx can be -1 as well as
            ' a valid list position.
            DevConStatus.Rs485BaudIx = CmbBx_Cnfg_Rs485_Baud.SelectedIndex
        Catch ex As Exception
            ' Conversion failures while copying are swallowed, and the fields assigned before the
            ' failure keep their new values.
            If False Then
                MsgBox("GetDevConStatus() : ---> " & ex.Message,
                       MsgBoxStyle.Information,
                       MBVariable.MsgBxPrgTitleStr)
            End If

        End Try
    End Sub

#End Region
#End Region


End Class
End Namespace
