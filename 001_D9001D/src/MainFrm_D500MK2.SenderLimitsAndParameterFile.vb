' Moves values between the form's controls for eight Snd channels, shared MBVariable state and a
' binary parameter file. Limit setup reads a raw minimum and maximum for one SndIx, caches them,
' and spreads them over four nested alarm and warning ranges, in tenths on the numeric boxes and
' in raw steps on the track bars. Unit labels are chosen by matching the type text against
' localized words. The parameter file holds three header words, the data words, then a 32-bit sum
' of those words; loading and saving use that same order. Most routines here swallow exceptions
' silently, so a failure keeps earlier assignments.
Imports System.Math
Imports System.IO
Imports System.IO.Ports
Imports ModbusTCP
Imports DialogAboutListingDll
Imports System.Drawing.Drawing2D


Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets the ranges of the four threshold controls of one Snd channel from the raw limits that
    ''' MinValFnc and MaxValFnc return for SndTable at SndIx. The raw limits are also cached in
    ''' SndMinValBuf and SndMaxValBuf at SndIx, so the caches are updated even when SndIx has no
    ''' matching case below.
    ''' </summary>
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer)
        Try
            Dim SndMinVal As Integer = 0, SndMinValFlt As Decimal = 0
            Dim SndMaxVal As Integer = 0, SndMaxValFlt As Decimal = 0

            ' Raw limits are integers in tenths of the displayed unit: a raw 255 becomes 25.5 on
            ' the numeric boxes, while the track bars keep the raw 255.
            SndMinVal = MinValFnc(SndTable, SndIx)
            SndMinValBuf(SndIx) = SndMinVal
            ' The "/" operator yields a Double, which CDec turns into the Decimal type that
            ' NumericUpDown ranges use.
            SndMinValFlt = CDec(SndMinVal / 10)

            SndMaxVal = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = SndMaxVal
            SndMaxValFlt = CDec(SndMaxVal / 10)

            ' Each case keeps the four thresholds one step apart, so HighAlrm can never be pushed
            ' to or below HighWarn, and so on down to LowAlrm. With raw min 0 and max 1000, the
            ' numeric boxes get HighAlrm 0.3..100.0, HighWarn 0.2..99.9, LowWarn 0.1..99.8 and
            ' LowAlrm 0.0..99.7. The track bars get the same ranges in raw steps, from 3..1000
            ' down to 0..997.
            Select Case SndIx
                Case 0
                    ' Maximum is assigned before Minimum. In WinForms, a Maximum set below the
                    ' current Minimum also lowers Minimum, and a Minimum set above Maximum also
                    ' raises Maximum. If max minus min is below three steps, each control ends
                    ' with its assigned minimum, and its maximum is pushed up to match. Narrowing
                    ' a range also clamps the control's current Value into it.
                    NumUpDwn_HighAlrm_Snd1.Maximum = SndMaxValFlt
                    NumUpDwn_HighWarn_Snd1.Maximum = SndMaxValFlt - CDec(0.1)
                    NumUpDwn_LowWarn_Snd1.Maximum = SndMaxValFlt - CDec(0.2)
                    NumUpDwn_LowAlrm_Snd1.Maximum = SndMaxValFlt - CDec(0.3)

                    ' The track bars use the same offsets as the numeric boxes, but in whole raw
                    ' units, because TrackBar ranges are integers.
                    TrckBr_HighAlrm_Snd1.Maximum = SndMaxVal
                    TrckBr_HighWarn_Snd1.Maximum = SndMaxVal - 1
                    TrckBr_LowWarn_Snd1.Maximum = SndMaxVal - 2
                    TrckBr_LowAlrm_Snd1.Maximum = SndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd1.Minimum = SndMinValFlt + CDec(0.3)
                    NumUpDwn_HighWarn_Snd1.Minimum = SndMinValFlt + CDec(0.2)
                    NumUpDwn_LowWarn_Snd1.Minimum = SndMinValFlt + CDec(0.1)
                    NumUpDwn_LowAlrm_Snd1.Minimum = SndMinValFlt

                    TrckBr_HighAlrm_Snd1.Minimum = SndMinVal + 3
                    TrckBr_HighWarn_Snd1.Minimum = SndMinVal + 2
                    TrckBr_LowWarn_Snd1.Minimum = SndMinVal + 1
                    TrckBr_LowAlrm_Snd1.Minimum = SndMinVal

                Case 1
                    NumUpDwn_HighAlrm_Snd2.Maximum = SndMaxValFlt
                    NumUpDwn_HighWarn_Snd2.Maximum = SndMaxValFlt - CDec(0.1)
                    NumUpDwn_LowWarn_Snd2.Maximum = SndMaxValFlt - CDec(0.2)
                    NumUpDwn_LowAlrm_Snd2.Maximum = SndMaxValFlt - CDec(0.3)

                    TrckBr_HighAlrm_Snd2.Maximum = SndMaxVal
                    TrckBr_HighWarn_Snd2.Maximum = SndMaxVal - 1
                    TrckBr_LowWarn_Snd2.Maximum = SndMaxVal - 2
                    TrckBr_LowAlrm_Snd2.Maximum = SndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd2.Minimum = SndMinValFlt + CDec(0.3)
                    NumUpDwn_HighWarn_Snd2.Minimum = SndMinValFlt + CDec(0.2)
                    NumUpDwn_LowWarn_Snd2.Minimum = SndMinValFlt + CDec(0.1)
                    NumUpDwn_LowAlrm_Snd2.Minimum = SndMinValFlt

                    TrckBr_HighAlrm_Snd2.Minimum = SndMinVal + 3
                    TrckBr_HighWarn_Snd2.Minimum = SndMinVal + 2
                    TrckBr_LowWarn_Snd2.Minimum = SndMinVal + 1
                    TrckBr_LowAlrm_Snd2.Minimum = SndMinVal

                Case 2
                    NumUpDwn_HighAlrm_Snd3.Maximum = SndMaxValFlt
                    NumUpDwn_HighWarn_Snd3.Maximum = SndMaxValFlt - CDec(0.1)
                    NumUpDwn_LowWarn_Snd3.Maximum = SndMaxValFlt - CDec(0.2)
                    NumUpDwn_LowAlrm_Snd3.Maximum = SndMaxValFlt - CDec(0.3)

                    TrckBr_HighAlrm_Snd3.Maximum = SndMaxVal
                    TrckBr_HighWarn_Snd3.Maximum = SndMaxVal - 1
                    TrckBr_LowWarn_Snd3.Maximum = SndMaxVal - 2
                    TrckBr_LowAlrm_Snd3.Maximum = SndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd3.Minimum = SndMinValFlt + CDec(0.3)
                    NumUpDwn_HighWarn_Snd3.Minimum = SndMinValFlt + CDec(0.2)
                    NumUpDwn_LowWarn_Snd3.Minimum = SndMinValFlt + CDec(0.1)
                    NumUpDwn_LowAlrm_Snd3.Minimum = SndMinValFlt

                    TrckBr_HighAlrm_Snd3.Minimum = SndMinVal + 3
                    TrckBr_HighWarn_Snd3.Minimum = SndMinVal + 2
                    TrckBr_LowWarn_Snd3.Minimum = SndMinVal + 1
                    TrckBr_LowAlrm_Snd3.Minimum = SndMinVal

                Case 3
                    NumUpDwn_HighAlrm_Snd4.Maximum = SndMaxValFlt
                    NumUpDwn_HighWarn_Snd4.Maximum = SndMaxValFlt - CDec(0.1)
                    NumUpDwn_LowWarn_Snd4.Maximum = SndMaxValFlt - CDec(0.2)
                    NumUpDwn_LowAlrm_Snd4.Maximum = SndMaxValFlt - CDec(0.3)

                    TrckBr_HighAlrm_Snd4.Maximum = SndMaxVal
                    TrckBr_HighWarn_Snd4.Maximum = SndMaxVal - 1
                    TrckBr_LowWarn_Snd4.Maximum = SndMaxVal - 2
                    TrckBr_LowAlrm_Snd4.Maximum = SndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd4.Minimum = SndMinValFlt + CDec(0.3)
                    NumUpDwn_HighWarn_Snd4.Minimum = SndMinValFlt + CDec(0.2)
                    NumUpDwn_LowWarn_Snd4.Minimum = SndMinValFlt + CDec(0.1)
                    NumUpDwn_LowAlrm_Snd4.Minimum = SndMinValFlt

                    TrckBr_HighAlrm_Snd4.Minimum = SndMinVal + 3
                    TrckBr_HighWarn_Snd4.Minimum = SndMinVal + 2
                    TrckBr_LowWarn_Snd4.Minimum = SndMinVal + 1
                    TrckBr_LowAlrm_Snd4.Minimum = SndMinVal

                Case 4
                    NumUpDwn_HighAlrm_Snd5.Maximum = SndMaxValFlt
                    NumUpDwn_HighWarn_Snd5.Maximum = SndMaxValFlt - CDec(0.1)
                    NumUpDwn_LowWarn_Snd5.Maximum = SndMaxValFlt - CDec(0.2)
                    NumUpDwn_LowAlrm_Snd5.Maximum = SndMaxValFlt - CDec(0.3)

                    TrckBr_HighAlrm_Snd5.Maximum = SndMaxVal
                    TrckBr_HighWarn_Snd5.Maximum = SndMaxVal - 1
                    TrckBr_LowWarn_Snd5.Maximum = SndMaxVal - 2
                    TrckBr_LowAlrm_Snd5.Maximum = SndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd5.Minimum = SndMinValFlt + CDec(0.3)
                    NumUpDwn_HighWarn_Snd5.Minimum = SndMinValFlt + CDec(0.2)
                    NumUpDwn_LowWarn_Snd5.Minimum = SndMinValFlt + CDec(0.1)
                    NumUpDwn_LowAlrm_Snd5.Minimum = SndMinValFlt

                    TrckBr_HighAlrm_Snd5.Minimum = SndMinVal + 3
                    TrckBr_HighWarn_Snd5.Minimum = SndMinVal + 2
                    TrckBr_LowWarn_Snd5.Minimum = SndMinVal + 1
                    TrckBr_LowAlrm_Snd5.Minimum = SndMinVal

                Case 5
                    NumUpDwn_HighAlrm_Snd6.Maximum = SndMaxValFlt
                    NumUpDwn_HighWarn_Snd6.Maximum = SndMaxValFlt - CDec(0.1)
                    NumUpDwn_LowWarn_Snd6.Maximum = SndMaxValFlt - CDec(0.2)
                    NumUpDwn_LowAlrm_Snd6.Maximum = SndMaxValFlt - CDec(0.3)

                    TrckBr_HighAlrm_Snd6.Maximum = SndMaxVal
                    TrckBr_HighWarn_Snd6.Maximum = SndMaxVal - 1
                    TrckBr_LowWarn_Snd6.Maximum = SndMaxVal - 2
                    TrckBr_LowAlrm_Snd6.Maximum = SndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd6.Minimum = SndMinValFlt + CDec(0.3)
                    NumUpDwn_HighWarn_Snd6.Minimum = SndMinValFlt + CDec(0.2)
                    NumUpDwn_LowWarn_Snd6.Minimum = SndMinValFlt + CDec(0.1)
                    NumUpDwn_LowAlrm_Snd6.Minimum = SndMinValFlt

                    TrckBr_HighAlrm_Snd6.Minimum = SndMinVal + 3
                    TrckBr_HighWarn_Snd6.Minimum = SndMinVal + 2
                    TrckBr_LowWarn_Snd6.Minimum = SndMinVal + 1
                    TrckBr_LowAlrm_Snd6.Minimum = SndMinVal

                Case 6
                    NumUpDwn_HighAlrm_Snd7.Maximum = SndMaxValFlt
                    NumUpDwn_HighWarn_Snd7.Maximum = SndMaxValFlt - CDec(0.1)
                    NumUpDwn_LowWarn_Snd7.Maximum = SndMaxValFlt - CDec(0.2)
                    NumUpDwn_LowAlrm_Snd7.Maximum = SndMaxValFlt - CDec(0.3)

                    TrckBr_HighAlrm_Snd7.Maximum = SndMaxVal
                    TrckBr_HighWarn_Snd7.Maximum = SndMaxVal - 1
                    TrckBr_LowWarn_Snd7.Maximum = SndMaxVal - 2
                    TrckBr_LowAlrm_Snd7.Maximum = SndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd7.Minimum = SndMinValFlt + CDec(0.3)
                    NumUpDwn_HighWarn_Snd7.Minimum = SndMinValFlt + CDec(0.2)
                    NumUpDwn_LowWarn_Snd7.Minimum = SndMinValFlt + CDec(0.1)
                    NumUpDwn_LowAlrm_Snd7.Minimum = SndMinValFlt

                    TrckBr_HighAlrm_Snd7.Minimum = SndMinVal + 3
                    TrckBr_HighWarn_Snd7.Minimum = SndMinVal + 2
                    TrckBr_LowWarn_Snd7.Minimum = SndMinVal + 1
                    TrckBr_LowAlrm_Snd7.Minimum = SndMinVal

                Case 7
                    NumUpDwn_HighAlrm_Snd8.Maximum = SndMaxValFlt
                    NumUpDwn_HighWarn_Snd8.Maximum = SndMaxValFlt - CDec(0.1)
                    NumUpDwn_LowWarn_Snd8.Maximum = SndMaxValFlt - CDec(0.2)
                    NumUpDwn_LowAlrm_Snd8.Maximum = SndMaxValFlt - CDec(0.3)

                    TrckBr_HighAlrm_Snd8.Maximum = SndMaxVal
                    TrckBr_HighWarn_Snd8.Maximum = SndMaxVal - 1
                    TrckBr_LowWarn_Snd8.Maximum = SndMaxVal - 2
                    TrckBr_LowAlrm_Snd8.Maximum = SndMaxVal - 3

                    NumUpDwn_HighAlrm_Snd8.Minimum = SndMinValFlt + CDec(0.3)
                    NumUpDwn_HighWarn_Snd8.Minimum = SndMinValFlt + CDec(0.2)
                    NumUpDwn_LowWarn_Snd8.Minimum = SndMinValFlt + CDec(0.1)
                    NumUpDwn_LowAlrm_Snd8.Minimum = SndMinValFlt

                    TrckBr_HighAlrm_Snd8.Minimum = SndMinVal + 3
                    TrckBr_HighWarn_Snd8.Minimum = SndMinVal + 2
                    TrckBr_LowWarn_Snd8.Minimum = SndMinVal + 1
                    TrckBr_LowAlrm_Snd8.Minimum = SndMinVal

            End Select


        Catch ex As System.Exception

            ' The If False guard means the message box is never shown, so any exception here, such
            ' as an index outside the buffers, ends the update silently.
            If False Then MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        End Try
    End Sub
    ''' <summary>
    ''' Writes the two unit label texts of one Snd channel, chosen by which localized type word
    ''' appears in SndTyp. The checks run in order: pressure first, then temperature, then
    ''' percentage or fuel level. A type text that contains more than one of these words takes the
    ''' first match.
    ''' </summary>
    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)
        Dim MeasUnitStr1 As String, MeasUnitStr2 As String
        Try
            ' InStr returns the 1-based position of the word, or 0 when it is absent. A nonzero
            ' position converts to True, so any occurrence counts as a match.
            If InStr(SndTyp, languageDict("Pressure")) Then
                ' SetUnitLblStr is indexed as a row per measurement kind, each holding two label
                ' strings. Row 0 is used for pressure, 1 for temperature and 2 for percentage and
                ' fuel level.
                MeasUnitStr1 = SetUnitLblStr(0)(0)
                MeasUnitStr2 = SetUnitLblStr(0)(1)
            ElseIf InStr(SndTyp, languageDict("Temperature")) Then
                MeasUnitStr1 = SetUnitLblStr(1)(0)
                MeasUnitStr2 = SetUnitLblStr(1)(1)
            ElseIf InStr(SndTyp, languageDict("Percentage")) <> 0 Or InStr(SndTyp, languageDict("FuelLevel")) <> 0 Then
                MeasUnitStr1 = SetUnitLblStr(2)(0)
                MeasUnitStr2 = SetUnitLblStr(2)(1)
            Else
                ' Any type text without a known word shows "---" in both labels instead of a stale
                ' unit.
                MeasUnitStr1 = "---"
                MeasUnitStr2 = "---"
            End If

            ' SndIx 0 to 7 maps to the controls numbered Snd1 to Snd8. Any other index changes no
            ' label.
            Select Case SndIx
                Case 0
                    Lbl_AlrmUnit1_Snd1.Text = MeasUnitStr1
                    Lbl_AlrmUnit2_Snd1.Text = MeasUnitStr2
                Case 1
                    Lbl_AlrmUnit1_Snd2.Text = MeasUnitStr1
                    Lbl_AlrmUnit2_Snd2.Text = MeasUnitStr2
                Case 2
                    Lbl_AlrmUnit1_Snd3.Text = MeasUnitStr1
                    Lbl_AlrmUnit2_Snd3.Text = MeasUnitStr2
                Case 3
                    Lbl_AlrmUnit1_Snd4.Text = MeasUnitStr1
                    Lbl_AlrmUnit2_Snd4.Text = MeasUnitStr2
                Case 4
                    Lbl_AlrmUnit1_Snd5.Text = MeasUnitStr1
                    Lbl_AlrmUnit2_Snd5.Text = MeasUnitStr2
                Case 5
                    Lbl_AlrmUnit1_Snd6.Text = MeasUnitStr1
                    Lbl_AlrmUnit2_Snd6.Text = MeasUnitStr2
                Case 6
                    Lbl_AlrmUnit1_Snd7.Text = MeasUnitStr1
                    Lbl_AlrmUnit2_Snd7.Text = MeasUnitStr2
                Case 7
                    Lbl_AlrmUnit1_Snd8.Text = MeasUnitStr1
                    Lbl_AlrmUnit2_Snd8.Text = MeasUnitStr2
            End Select
        Catch ex As System.Exception
            If False Then MsgBox("MainFrmm/SetValLblUnitSndCntrl() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


    ''' <summary>
    ''' Places the sixteen entries ChckSumBuf(1) to ChckSumBuf(16) into MBVariable.MBWrRegBuf at
    ''' slots 128 apart, starting at 1. Entry k goes to slot 1 + 128 * (k - 1); for example,
    ''' ChckSumBuf(3) goes to slot 1 + 128 * 2 = 257. When Sts is False, the same sixteen slots are
    ''' set to zero instead, and every other slot is left unchanged.
    ''' </summary>
    Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)
        Try
            If Sts Then
                MBVariable.MBWrRegBuf(1) = ChckSumBuf(1)
                MBVariable.MBWrRegBuf(129) = ChckSumBuf(2)

                MBVariable.MBWrRegBuf(257) = ChckSumBuf(3)
                MBVariable.MBWrRegBuf(385) = ChckSumBuf(4)
                MBVariable.MBWrRegBuf(513) = ChckSumBuf(5)
                MBVariable.MBWrRegBuf(641) = ChckSumBuf(6)
                MBVariable.MBWrRegBuf(769) = ChckSumBuf(7)
                MBVariable.MBWrRegBuf(897) = ChckSumBuf(8)
                MBVariable.MBWrRegBuf(1025) = ChckSumBuf(9)
                MBVariable.MBWrRegBuf(1153) = ChckSumBuf(10)
                MBVariable.MBWrRegBuf(1281) = ChckSumBuf(11)
                MBVariable.MBWrRegBuf(1409) = ChckSumBuf(12)
                MBVariable.MBWrRegBuf(1537) = ChckSumBuf(13)
                MBVariable.MBWrRegBuf(1665) = ChckSumBuf(14)
                MBVariable.MBWrRegBuf(1793) = ChckSumBuf(15)
                MBVariable.MBWrRegBuf(1921) = ChckSumBuf(16)
            Else
                MBVariable.MBWrRegBuf(1) = 0
                MBVariable.MBWrRegBuf(129) = 0

                MBVariable.MBWrRegBuf(257) = 0
                MBVariable.MBWrRegBuf(385) = 0
                MBVariable.MBWrRegBuf(513) = 0
                MBVariable.MBWrRegBuf(641) = 0
                MBVariable.MBWrRegBuf(769) = 0
                MBVariable.MBWrRegBuf(897) = 0
                MBVariable.MBWrRegBuf(1025) = 0
                MBVariable.MBWrRegBuf(1153) = 0
                MBVariable.MBWrRegBuf(1281) = 0
                MBVariable.MBWrRegBuf(1409) = 0
                MBVariable.MBWrRegBuf(1537) = 0
                MBVariable.MBWrRegBuf(1665) = 0
                MBVariable.MBWrRegBuf(1793) = 0
                MBVariable.MBWrRegBuf(1921) = 0
            End If
        Catch ex As System.Exception
            If False Then MsgBox("SetWrRegBufChckSum() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


    ''' <summary>
    ''' Reads a parameter file into MBVariable.PrmTypInfo and DataBuf, and returns True only when
    ''' the stored checksum matches. The reader reads three UInt16 header words, then FileLngth / 2
    ''' UInt16 data words, then one UInt32. That last value must equal the sum of every word read
    ''' before it. BinaryReader reads little-endian. DataBuf must already be long enough for all the
    ''' data words, because elements are assigned by index and an out-of-range index ends in the
    ''' catch block.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        Dim SuccessResult As Boolean = False
        Dim PrmFileStrm As FileStream = Nothing
        Try

            PrmFileStrm = New FileStream(filename, FileMode.Open, FileAccess.Read)

            ' Create a BinaryReader on the file stream.
            Dim PrmBinReader As BinaryReader = New BinaryReader(PrmFileStrm)


            ' ChckSum adds unsigned 16-bit words into a signed Integer, so it stays non-negative.
            ' Its CUInt conversion below cannot fail as long as the sum stays under
            ' Integer.MaxValue.
            Dim i As Integer = 0, ChckSum As Integer = 0, LoadSts As UShort = 0, FileChckSum As Integer = 0

            ' getPrmFileLength turns the stream length into the byte count of the data area. Only
            ' half of that count is read as words, and the header and checksum are read
            ' separately.
            Dim FileLngth As Integer = getPrmFileLength(CInt(PrmFileStrm.Length))

            ' Files shorter than 3844 bytes are rejected before anything is read. They get the
            ' same message as a checksum mismatch.
            If PrmFileStrm.Length >= 3844 Then
                ' first 3code..4Version..5Date bytes
                For i = 0 To 2

                    LoadSts = PrmBinReader.ReadUInt16
                    ChckSum += LoadSts
                    MBVariable.PrmTypInfo(i) = LoadSts

                Next

                ' FileLngth / 2 - 1 is computed as a Double before CInt rounds it. For example,
                ' 4096 bytes gives a last index of 2047, which is 2048 words. A file that ends
                ' early raises EndOfStreamException, which is handled by the catch block.
                For i = 0 To CInt(FileLngth / 2 - 1)

                    LoadSts = PrmBinReader.ReadUInt16
                    ChckSum += LoadSts

                    DataBuf(i) = LoadSts

                Next

                'Reading only 4 bytes then checksum is readed

                If PrmBinReader.ReadUInt32 = CUInt(ChckSum And &HFFFFFFFF) Then

                    ' On success, PrmTypInfo holds the three header words and DataBuf holds the
                    ' data words just read.
                    SuccessResult = True

                Else
                    SuccessResult = False

                    ' On a mismatch, only the header words are cleared. DataBuf keeps the words
                    ' already copied into it.
                    Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)


                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)


                End If

            Else
                SuccessResult = False

                Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)

                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)

            End If
            ' Closing the BinaryReader also closes PrmFileStrm, so the next Close has no further
            ' effect.
            PrmBinReader.Close()

            PrmFileStrm.Close()

        Catch ex As Exception

            ' Any read or open failure shows the exception text, clears the header words and
            ' closes the stream if it was opened. It then returns False regardless of what was
            ' copied into DataBuf.
            MsgBox(languageDict("ParametersLoadFromFile") & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)

            Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)

            If PrmFileStrm IsNot Nothing Then PrmFileStrm.Close()
            Return False


        End Try
        Return SuccessResult

    End Function
    ''' <summary>
    ''' Writes the parameter file in the order PrmtrsLoadToPrm reads it: the three PrmTypInfo words,
    ''' exactly 2048 DataBuf words, then a UInt32 sum of all the words written. FileMode.Create
    ''' replaces any existing file. DataBuf must have at least 2048 elements.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        Dim PrmFileStrm As FileStream = Nothing
        Try
            PrmFileStrm = New FileStream(filename, FileMode.Create, FileAccess.Write)

            ' Create a BinaryWrite on the file stream.
            Dim PrmBinWriter As BinaryWriter = New BinaryWriter(PrmFileStrm)

            ' The sum covers at most 2051 words of 16 bits, at most 134,412,285, so it fits in the
            ' Integer without overflow.
            Dim ChckSum As Integer = 0, i As Integer
            ' first 3guncelleme..4Versiyon..5Tarih bytes

            For i = 0 To 2

                ChckSum += MBVariable.PrmTypInfo(i)
                ' The loader reads each header value back as a UInt16, so these elements must be
                ' written as two-byte values for the layout to match.
                PrmBinWriter.Write(MBVariable.PrmTypInfo(i))

            Next


            For i = 0 To 2047

                ChckSum = ChckSum + DataBuf(i)

                PrmBinWriter.Write(DataBuf(i))

            Next

            ' The checksum goes out as four little-endian bytes. For example, header words 1, 2
            ' and 3 with all-zero data give a sum of 6, stored as 06 00 00 00 at the end of the
            ' file.
            PrmBinWriter.Write(CUInt(ChckSum And &HFFFFFFFF))

            ' Closing the writer flushes any buffered bytes and closes the stream. True is
            ' returned only after both succeed.
            PrmBinWriter.Close()
            PrmFileStrm.Close()

        Catch ex As Exception
            ' An exception after the stream opens leaves the file truncated or partly written. The
            ' stream is closed, and the caller sees False.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)

            If PrmFileStrm IsNot Nothing Then PrmFileStrm.Close()
            Return False

        End Try


        Return True

    End Function
    ''' <summary>
    ''' The page routines run before the InitGetCnfg routines, in the fixed order shown. One Try
    ''' covers all of them, so an exception in any call silently skips every call after it.
    ''' </summary>
    Private Sub GetAllPageCnfgData()

        ' This procedure reads and transfers values from Flash1 Rd registers to Panel Controls
        '  by calling individual procedures for each Tab Sheet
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
            ' The Snd pages are filled one by one, Snd1 to Snd8, while the matching InitGetCnfg
            ' routines below take them in pairs.
            GetPageSnd1Config()
            GetPageSnd2Config()
            GetPageSnd3Config()
            GetPageSnd4Config()
            GetPageSnd5Config()
            GetPageSnd6Config()
            GetPageSnd7Config()
            GetPageSnd8Config()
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
            InitGetCnfgSnmpPrm()

        Catch ex As System.Exception
            If False Then MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        End Try
    End Sub
    ''' <summary>
    ''' Copies the connection settings shown on the form into MBVariable.DevConStatus: slave
    ''' address, TCP port, Ethernet and RS-485 enables, the four-octet addresses and the baud index.
    ''' </summary>
    Public Sub GetDevConStatus()
        Try
            ' CByte rounds a fractional Decimal to the nearest even value and throws on values
            ' above 255. Such an exception silently stops the copy, leaving the later fields
            ' unchanged.
            MBVariable.DevConStatus.SlvAddrs = CByte(NumUpDwn_Cnfg_ModBusAdr.Value)
            MBVariable.DevConStatus.MbTcpPort = CInt(NumUpDwn_Cnfg_ModBusTcpPort.Value)
            MBVariable.DevConStatus.EthrntEnb = ChckBx_Cnfg_EthrntEnb.Checked

            ' Each address is stored as four bytes, with octet 1 at index 0, in the order the
            ' octets appear on the form.
            MBVariable.DevConStatus.NetworkIp(0) = CByte(NumUpDwn_Cnfg_NtwIpOct1.Value)
            MBVariable.DevConStatus.NetworkIp(1) = CByte(NumUpDwn_Cnfg_NtwIpOct2.Value)
            MBVariable.DevConStatus.NetworkIp(2) = CByte(NumUpDwn_Cnfg_NtwIpOct3.Value)
            MBVariable.DevConStatus.NetworkIp(3) = CByte(NumUpDwn_Cnfg_NtwIpOct4.Value)

            MBVariable.DevConStatus.GateWayIp(0) = CByte(NumUpDwn_Cnfg_GwyIpOct1.Value)
            MBVariable.DevConStatus.GateWayIp(1) = CByte(NumUpDwn_Cnfg_GwyIpOct2.Value)
            MBVariable.DevConStatus.GateWayIp(2) = CByte(NumUpDwn_Cnfg_GwyIpOct3.Value)
            MBVariable.DevConStatus.GateWayIp(3) = CByte(NumUpDwn_Cnfg_GwyIpOct4.Value)

            MBVariable.DevConStatus.SubnetMask(0) = CByte(NumUpDwn_Cnfg_SubMskOct1.Value)
            MBVariable.DevConStatus.SubnetMask(1) = CByte(NumUpDwn_Cnfg_SubMskOct2.Value)
            MBVariable.DevConStatus.SubnetMask(2) = CByte(NumUpDwn_Cnfg_SubMskOct3.Value)
            MBVariable.DevConStatus.SubnetMask(3) = CByte(NumUpDwn_Cnfg_SubMskOct4.Value)

            MBVariable.DevConStatus.UserIPNumber1(0) = CByte(NumUpDwn_Cnfg_UsrIp1Oct1.Value)
            MBVariable.DevConStatus.UserIPNumber1(1) = CByte(NumUpDwn_Cnfg_UsrIp1Oct2.Value)
            MBVariable.DevConStatus.UserIPNumber1(2) = CByte(NumUpDwn_Cnfg_UsrIp1Oct3.Value)
            MBVariable.DevConStatus.UserIPNumber1(3) = CByte(NumUpDwn_Cnfg_UsrIp1Oct4.Value)

            MBVariable.DevConStatus.UserIPNumber2(0) = CByte(NumUpDwn_Cnfg_UsrIp2Oct1.Value)
            MBVariable.DevConStatus.UserIPNumber2(1) = CByte(NumUpDwn_Cnfg_UsrIp2Oct2.Value)
            MBVariable.DevConStatus.UserIPNumber2(2) = CByte(NumUpDwn_Cnfg_UsrIp2Oct3.Value)
            MBVariable.DevConStatus.UserIPNumber2(3) = CByte(NumUpDwn_Cnfg_UsrIp2Oct4.Value)

            MBVariable.DevConStatus.UserIPNumber3(0) = CByte(NumUpDwn_Cnfg_UsrIp3Oct1.Value)
            MBVariable.DevConStatus.UserIPNumber3(1) = CByte(NumUpDwn_Cnfg_UsrIp3Oct2.Value)
            MBVariable.DevConStatus.UserIPNumber3(2) = CByte(NumUpDwn_Cnfg_UsrIp3Oct3.Value)
            MBVariable.DevConStatus.UserIPNumber3(3) = CByte(NumUpDwn_Cnfg_UsrIp3Oct4.Value)

            MBVariable.DevConStatus.Rs485Enb = ChckBx_Cnfg_Rs485Enb.Checked

            ' SelectedIndex is -1 when no baud rate is selected, and that value is stored as it
            ' is.
            MBVariable.DevConStatus.Rs485BaudIx = CmbBx_Cnfg_Rs485_Baud.SelectedIndex

        Catch ex As System.Exception

            If False Then MsgBox("GetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        End Try

    End Sub

End Class
End Namespace
