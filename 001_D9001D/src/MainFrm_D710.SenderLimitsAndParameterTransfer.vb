' Sets up per-sender alarm and warning controls, moves device parameters between memory buffers
' and binary files, and copies form input into shared configuration state. For a sender,
' SetMaxValSndCntrl reads raw limits from SndTable and sets staggered ranges on four NumericUpDown
' and four TrackBar threshold controls, while SetValLblUnitSndCntrl chooses that sender's unit
' labels from its type text. PrmtrsSaveToPrm and PrmtrsLoadToPrm share one file layout: three
' header words held in PrmTypInfo, the data words, then a 32-bit sum of all those words that the
' loader checks. GetAllPageCnfgData and GetDevConStatus pull the values shown on the form back
' into program state. Most routines catch exceptions and go on without showing anything, because
' their message box is guarded by a constant False.
Imports System.IO
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Management
Imports System.Timers

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sender index 0 to 7 selects the Snd1 to Snd8 controls. Any other index still refreshes
    ''' SndMinValBuf and SndMaxValBuf but changes no control.
    ''' </summary>
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer)

        Try

            Dim SndMinVal As Short = 0
            Dim SndMaxVal As Short = 0
            Dim maxvaldsp As Decimal = 0.0
            Dim maxval As Integer = 0
            Dim minval As Integer = 0
            Dim minvaldsp As Decimal = 0.0

            ' Raw limits are tenths of a display unit. They are cached per sender, and the
            ' NumericUpDown values are divided by 10, so a raw 1234 shows as 123.4. The TrackBars
            ' keep the raw integers.
            SndMinVal = MinValFnc(SndTable, SndIx)
            SndMinValBuf(SndIx) = SndMinVal
            minval = SndMinVal
            minvaldsp = SndMinVal / (10)
            SndMaxVal = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = SndMaxVal

            maxval = SndMaxVal
            maxvaldsp = SndMaxVal / (10)

            ' The four thresholds are staggered by one step each (0.1 on the spinners, 1 on the
            ' track bars). This keeps high alarm above high warning, above low warning, above low
            ' alarm. With raw min 0 and max 100, high alarm gets 0.3..10.0 (track 3..100) and low
            ' alarm gets 0.0..9.7 (track 0..97). WinForms pulls a control's current Value into its
            ' new range when these limits change.
            Select Case SndIx


                Case 0

                    NumUpDwn_HighAlrm_Snd1.Maximum = maxvaldsp
                    NumUpDwn_HighWarn_Snd1.Maximum = maxvaldsp - 0.1D
                    NumUpDwn_LowWarn_Snd1.Maximum = maxvaldsp - 0.2D
                    NumUpDwn_LowAlrm_Snd1.Maximum = maxvaldsp - 0.3D

                    TrckBr_HighAlrm_Snd1.Maximum = maxval
                    TrckBr_HighWarn_Snd1.Maximum = maxval - 1
                    TrckBr_LowWarn_Snd1.Maximum = maxval - 2
                    TrckBr_LowAlrm_Snd1.Maximum = maxval - 3

                    '-----------------------------------------------

                    NumUpDwn_HighAlrm_Snd1.Minimum = minvaldsp + 0.3D
                    NumUpDwn_HighWarn_Snd1.Minimum = minvaldsp + 0.2D
                    NumUpDwn_LowWarn_Snd1.Minimum = minvaldsp + 0.1D
                    NumUpDwn_LowAlrm_Snd1.Minimum = minvaldsp

                    TrckBr_HighAlrm_Snd1.Minimum = minval + 3
                    TrckBr_HighWarn_Snd1.Minimum = minval + 2
                    TrckBr_LowWarn_Snd1.Minimum = minval + 1
                    TrckBr_LowAlrm_Snd1.Minimum = minval

                Case 1

                    NumUpDwn_HighAlrm_Snd2.Maximum = maxvaldsp
                    NumUpDwn_HighWarn_Snd2.Maximum = maxvaldsp - 0.1D
                    NumUpDwn_LowWarn_Snd2.Maximum = maxvaldsp - 0.2D
                    NumUpDwn_LowAlrm_Snd2.Maximum = maxvaldsp - 0.3D

                    TrckBr_HighAlrm_Snd2.Maximum = maxval
                    TrckBr_HighWarn_Snd2.Maximum = maxval - 1
                    TrckBr_LowWarn_Snd2.Maximum = maxval - 2
                    TrckBr_LowAlrm_Snd2.Maximum = maxval - 3

                    '-----------------------------------------------

                    NumUpDwn_HighAlrm_Snd2.Minimum = minvaldsp + 0.3D
                    NumUpDwn_HighWarn_Snd2.Minimum = minvaldsp + 0.2D
                    NumUpDwn_LowWarn_Snd2.Minimum = minvaldsp + 0.1D
                    NumUpDwn_LowAlrm_Snd2.Minimum = minvaldsp

                    TrckBr_HighAlrm_Snd2.Minimum = minval + 3
                    TrckBr_HighWarn_Snd2.Minimum = minval + 2
                    TrckBr_LowWarn_Snd2.Minimum = minval + 1
                    TrckBr_LowAlrm_Snd2.Minimum = minval

                Case 2

                    NumUpDwn_HighAlrm_Snd3.Maximum = maxvaldsp
                    NumUpDwn_HighWarn_Snd3.Maximum = maxvaldsp - 0.1D
                    NumUpDwn_LowWarn_Snd3.Maximum = maxvaldsp - 0.2D
                    NumUpDwn_LowAlrm_Snd3.Maximum = maxvaldsp - 0.3D

                    TrckBr_HighAlrm_Snd3.Maximum = maxval
                    TrckBr_HighWarn_Snd3.Maximum = maxval - 1
                    TrckBr_LowWarn_Snd3.Maximum = maxval - 2
                    TrckBr_LowAlrm_Snd3.Maximum = maxval - 3

                    '-----------------------------------------------

                    NumUpDwn_HighAlrm_Snd3.Minimum = minvaldsp + 0.3D
                    NumUpDwn_HighWarn_Snd3.Minimum = minvaldsp + 0.2D
                    NumUpDwn_LowWarn_Snd3.Minimum = minvaldsp + 0.1D
                    NumUpDwn_LowAlrm_Snd3.Minimum = minvaldsp

                    TrckBr_HighAlrm_Snd3.Minimum = minval + 3
                    TrckBr_HighWarn_Snd3.Minimum = minval + 2
                    TrckBr_LowWarn_Snd3.Minimum = minval + 1
                    TrckBr_LowAlrm_Snd3.Minimum = minval

                Case 3

                    NumUpDwn_HighAlrm_Snd4.Maximum = maxvaldsp
                    NumUpDwn_HighWarn_Snd4.Maximum = maxvaldsp - 0.1D
                    NumUpDwn_LowWarn_Snd4.Maximum = maxvaldsp - 0.2D
                    NumUpDwn_LowAlrm_Snd4.Maximum = maxvaldsp - 0.3D

                    TrckBr_HighAlrm_Snd4.Maximum = maxval
                    TrckBr_HighWarn_Snd4.Maximum = maxval - 1
                    TrckBr_LowWarn_Snd4.Maximum = maxval - 2
                    TrckBr_LowAlrm_Snd4.Maximum = maxval - 3

                    '-----------------------------------------------

                    NumUpDwn_HighAlrm_Snd4.Minimum = minvaldsp + 0.3D
                    NumUpDwn_HighWarn_Snd4.Minimum = minvaldsp + 0.2D
                    NumUpDwn_LowWarn_Snd4.Minimum = minvaldsp + 0.1D
                    NumUpDwn_LowAlrm_Snd4.Minimum = minvaldsp

                    TrckBr_HighAlrm_Snd4.Minimum = minval + 3
                    TrckBr_HighWarn_Snd4.Minimum = minval + 2
                    TrckBr_LowWarn_Snd4.Minimum = minval + 1
                    TrckBr_LowAlrm_Snd4.Minimum = minval

                Case 4

                    NumUpDwn_HighAlrm_Snd5.Maximum = maxvaldsp
                    NumUpDwn_HighWarn_Snd5.Maximum = maxvaldsp - 0.1D
                    NumUpDwn_LowWarn_Snd5.Maximum = maxvaldsp - 0.2D
                    NumUpDwn_LowAlrm_Snd5.Maximum = maxvaldsp - 0.3D

                    TrckBr_HighAlrm_Snd5.Maximum = maxval
                    TrckBr_HighWarn_Snd5.Maximum = maxval - 1
                    TrckBr_LowWarn_Snd5.Maximum = maxval - 2
                    TrckBr_LowAlrm_Snd5.Maximum = maxval - 3

                    '-----------------------------------------------

                    NumUpDwn_HighAlrm_Snd5.Minimum = minvaldsp + 0.3D
                    NumUpDwn_HighWarn_Snd5.Minimum = minvaldsp + 0.2D
                    NumUpDwn_LowWarn_Snd5.Minimum = minvaldsp + 0.1D
                    NumUpDwn_LowAlrm_Snd5.Minimum = minvaldsp

                    TrckBr_HighAlrm_Snd5.Minimum = minval + 3
                    TrckBr_HighWarn_Snd5.Minimum = minval + 2
                    TrckBr_LowWarn_Snd5.Minimum = minval + 1
                    TrckBr_LowAlrm_Snd5.Minimum = minval

                Case 5

                    NumUpDwn_HighAlrm_Snd6.Maximum = maxvaldsp
                    NumUpDwn_HighWarn_Snd6.Maximum = maxvaldsp - 0.1D
                    NumUpDwn_LowWarn_Snd6.Maximum = maxvaldsp - 0.2D
                    NumUpDwn_LowAlrm_Snd6.Maximum = maxvaldsp - 0.3D

                    TrckBr_HighAlrm_Snd6.Maximum = maxval
                    TrckBr_HighWarn_Snd6.Maximum = maxval - 1
                    TrckBr_LowWarn_Snd6.Maximum = maxval - 2
                    TrckBr_LowAlrm_Snd6.Maximum = maxval - 3

                    '-----------------------------------------------

                    NumUpDwn_HighAlrm_Snd6.Minimum = minvaldsp + 0.3D
                    NumUpDwn_HighWarn_Snd6.Minimum = minvaldsp + 0.2D
                    NumUpDwn_LowWarn_Snd6.Minimum = minvaldsp + 0.1D
                    NumUpDwn_LowAlrm_Snd6.Minimum = minvaldsp

                    TrckBr_HighAlrm_Snd6.Minimum = minval + 3
                    TrckBr_HighWarn_Snd6.Minimum = minval + 2
                    TrckBr_LowWarn_Snd6.Minimum = minval + 1
                    TrckBr_LowAlrm_Snd6.Minimum = minval

                Case 6

                    NumUpDwn_HighAlrm_Snd7.Maximum = maxvaldsp
                    NumUpDwn_HighWarn_Snd7.Maximum = maxvaldsp - 0.1D
                    NumUpDwn_LowWarn_Snd7.Maximum = maxvaldsp - 0.2D
                    NumUpDwn_LowAlrm_Snd7.Maximum = maxvaldsp - 0.3D

                    TrckBr_HighAlrm_Snd7.Maximum = maxval
                    TrckBr_HighWarn_Snd7.Maximum = maxval - 1
                    TrckBr_LowWarn_Snd7.Maximum = maxval - 2
                    TrckBr_LowAlrm_Snd7.Maximum = maxval - 3

                    '-----------------------------------------------

                    NumUpDwn_HighAlrm_Snd7.Minimum = minvaldsp + 0.3D
                    NumUpDwn_HighWarn_Snd7.Minimum = minvaldsp + 0.2D
                    NumUpDwn_LowWarn_Snd7.Minimum = minvaldsp + 0.1D
                    NumUpDwn_LowAlrm_Snd7.Minimum = minvaldsp

                    TrckBr_HighAlrm_Snd7.Minimum = minval + 3
                    TrckBr_HighWarn_Snd7.Minimum = minval + 2
                    TrckBr_LowWarn_Snd7.Minimum = minval + 1
                    TrckBr_LowAlrm_Snd7.Minimum = minval

                Case 7

                    NumUpDwn_HighAlrm_Snd8.Maximum = maxvaldsp
                    NumUpDwn_HighWarn_Snd8.Maximum = maxvaldsp - 0.1D
                    NumUpDwn_LowWarn_Snd8.Maximum = maxvaldsp - 0.2D
                    NumUpDwn_LowAlrm_Snd8.Maximum = maxvaldsp - 0.3D

                    TrckBr_HighAlrm_Snd8.Maximum = maxval
                    TrckBr_HighWarn_Snd8.Maximum = maxval - 1
                    TrckBr_LowWarn_Snd8.Maximum = maxval - 2
                    TrckBr_LowAlrm_Snd8.Maximum = maxval - 3

                    '-----------------------------------------------

                    NumUpDwn_HighAlrm_Snd8.Minimum = minvaldsp + 0.3D
                    NumUpDwn_HighWarn_Snd8.Minimum = minvaldsp + 0.2D
                    NumUpDwn_LowWarn_Snd8.Minimum = minvaldsp + 0.1D
                    NumUpDwn_LowAlrm_Snd8.Minimum = minvaldsp

                    TrckBr_HighAlrm_Snd8.Minimum = minval + 3
                    TrckBr_HighWarn_Snd8.Minimum = minval + 2
                    TrckBr_LowWarn_Snd8.Minimum = minval + 1
                    TrckBr_LowAlrm_Snd8.Minimum = minval


            End Select


        Catch ex As Exception

            If False Then MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub

    ''' <summary>
    ''' The first match wins, tested in this order: pressure, temperature, then percentage or fuel
    ''' level. Each match takes a pair of strings from SetUnitLblStr for the two unit labels. A type
    ''' that matches none of them shows "---" in both labels.
    ''' </summary>
    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)

        Try
            Dim lblunit1 As String
            Dim lblunit2 As String

            ' InStr returns a 1-based position, or 0 when the localized word is absent. Any
            ' nonzero result counts as True, so a type string that only contains the word still
            ' matches.
            If InStr(SndTyp, languageDict("Pressure")) Then
                lblunit1 = SetUnitLblStr(0)(0)
                lblunit2 = SetUnitLblStr(0)(1)
            ElseIf InStr(SndTyp, languageDict("Temperature")) Then
                lblunit1 = SetUnitLblStr(1)(0)
                lblunit2 = SetUnitLblStr(1)(1)
            ElseIf InStr(SndTyp, languageDict("Percentage")) <> 0 Or InStr(SndTyp, languageDict("FuelLevel")) <> 0 Then
                lblunit1 = SetUnitLblStr(2)(0)
                lblunit2 = SetUnitLblStr(2)(1)
            Else

                lblunit1 = "---"
                lblunit2 = "---"

            End If

            ' Indexes 0 to 7 map to the labels of senders 1 to 8. Any other index leaves every
            ' label as it was.
            Select Case SndIx

                Case 0

                    Lbl_AlrmUnit1_Snd1.Text = lblunit1
                    Lbl_AlrmUnit2_Snd1.Text = lblunit2

                Case 1

                    Lbl_AlrmUnit1_Snd2.Text = lblunit1
                    Lbl_AlrmUnit2_Snd2.Text = lblunit2

                Case 2

                    Lbl_AlrmUnit1_Snd3.Text = lblunit1
                    Lbl_AlrmUnit2_Snd3.Text = lblunit2

                Case 3

                    Lbl_AlrmUnit1_Snd4.Text = lblunit1
                    Lbl_AlrmUnit2_Snd4.Text = lblunit2

                Case 4

                    Lbl_AlrmUnit1_Snd5.Text = lblunit1
                    Lbl_AlrmUnit2_Snd5.Text = lblunit2

                Case 5

                    Lbl_AlrmUnit1_Snd6.Text = lblunit1
                    Lbl_AlrmUnit2_Snd6.Text = lblunit2

                Case 6

                    Lbl_AlrmUnit1_Snd7.Text = lblunit1
                    Lbl_AlrmUnit2_Snd7.Text = lblunit2

                Case 7

                    Lbl_AlrmUnit1_Snd8.Text = lblunit1
                    Lbl_AlrmUnit2_Snd8.Text = lblunit2

            End Select




        Catch ex As Exception

            If False Then MsgBox("MainFrmm/SetValLblUnitSndCntrl() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub

    ''' <summary>
    ''' The 15 checksum words go to register slots spaced 128 apart, at 1 + 128 × (n − 1). For
    ''' example, ChckSumBuf(3) lands at MBWrRegBuf(257) and ChckSumBuf(15) at MBWrRegBuf(1793).
    ''' False writes 0 into the same 15 slots, so the two branches must keep identical index lists.
    ''' </summary>
    Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)

        ': Set Check_Sum ModBus Register Changing Status to sign that configuration (parameters) have been read succesfully 

        Try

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

            If False Then MsgBox("SetWrRegBufChckSum() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub

    ''' <summary>
    ''' Reads the layout written by PrmtrsSaveToPrm: three UInt16 header words into PrmTypInfo, then
    ''' data words into DataBuf, then a UInt32 checksum. BinaryReader reads each value
    ''' little-endian. Returns True only when the stored checksum equals the sum of every header and
    ''' data word read.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        ' This function loads parameter settings from a file
        Dim result As Boolean = False

        Dim fileStrm As System.IO.FileStream = Nothing
        Try

            fileStrm = New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
            Dim reader As New BinaryReader(fileStrm)
            Dim Checksum As Integer = 0
            Dim dataword As UInt16 = 0
            Dim ParaChcksum As Integer = 0
            ' getPrmFileLength turns the file length into the number of data bytes to read. The
            ' loop below reads half that many words.
            Dim Start_Prm_Length As Integer = getPrmFileLength(fileStrm.Length)

            ' A file shorter than 3844 bytes is rejected before anything is read. It shows the
            ' corrupt-file message and clears PrmTypInfo.
            If fileStrm.Length >= 3844 Then

                For X = 0 To 2

                    dataword = reader.ReadUInt16
                    Checksum += dataword
                    PrmTypInfo(X) = dataword

                Next

                ' Start_Prm_Length / 2 is floating-point division, and the bound is converted to
                ' Integer for the loop. DataBuf must hold at least that many words; otherwise the
                ' index error lands in the Catch and the function returns False.
                For BufIx As Integer = 0 To Start_Prm_Length / 2 - 1

                    dataword = reader.ReadUInt16()
                    Checksum += dataword
                    DataBuf(BufIx) = dataword
                Next

                ' On a mismatch only PrmTypInfo is cleared. DataBuf already holds the words just
                ' read, so callers must check the return value before using the buffer.
                If reader.ReadUInt32() = Convert.ToUInt32(Checksum And &HFFFFFFFF) Then

                    result = True

                Else

                    result = False

                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)

                End If

            Else
                result = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)

            End If

            ' Closing the BinaryReader also closes fileStrm. The following Close on an already
            ' closed stream has no further effect.
            reader.Close()
            fileStrm.Close()

        Catch ex As Exception
            ' Any read or open failure, including end of file inside the loops, ends here. It
            ' shows the message, clears the header info, releases the file through the stream and
            ' returns False.
            MsgBox(MainControlModule.languageDict("ParametersLoadFromFile") & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
            If fileStrm IsNot Nothing Then fileStrm.Close()
            Return False
        End Try

Return_point:

        Return result

    End Function


    ''' <summary>
    ''' Always writes exactly 2048 data words (4096 bytes) regardless of DataBuf's length. A shorter
    ''' buffer throws and returns False, leaving a partial file. FileMode.Create replaces any
    ''' existing file of that name. The checksum is built the same way the loader rebuilds it, so
    ''' the two routines must change together.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        ' This function saves parameter settings to a file
        Dim fileStrm As System.IO.FileStream = Nothing

        Try

            fileStrm = New System.IO.FileStream(filename, IO.FileMode.Create, IO.FileAccess.Write)
            Dim writer As New BinaryWriter(fileStrm)
            Dim Checksum As Integer = 0

            ' The header words come from the shared PrmTypInfo, not from a parameter. They must be
            ' set before saving, or the file records whatever header was last loaded or cleared.
            For X = 0 To 2
                Checksum += PrmTypInfo(X)
                writer.Write(PrmTypInfo(X))
            Next

            For idx = 0 To 2047
                Checksum += DataBuf(idx)
                writer.Write(DataBuf(idx))
            Next

            ' The checksum is appended after all data as a 4-byte unsigned value. The loader
            ' compares against exactly this value.
            writer.Write(Convert.ToUInt32(Checksum And &HFFFFFFFF))

            writer.Close()
            fileStrm.Close()

        Catch ex As Exception
            ' Closing inside its own Try keeps a second failure during Close from replacing the
            ' original error. The message shown is always the first exception.
            If fileStrm IsNot Nothing Then
                Try
                    fileStrm.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try

Return_point:

        ' Reached only when every write succeeded. Every failure path returns False from the
        ' Catch.
        Return True

    End Function
    ''' <summary>
    ''' Runs the page readers first, then the InitGetCnfg routines, in a fixed sequence. An
    ''' exception in any call skips every call after it without notice, because the message box
    ''' never appears.
    ''' </summary>
    Private Sub GetAllPageCnfgData()

        'This sub-routine is to read parameters from the display dialogues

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

            ' The synchronization page reader is the last page read. Every InitGetCnfg routine
            ' after it runs only once all pages have been read.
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

            If False Then MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub

    ''' <summary>
    ''' Copies the Modbus address, TCP port, Ethernet and RS-485 switches, the three fixed IP groups
    ''' and three user IP addresses from the form into DevConStatus. Each NumericUpDown Value is a
    ''' Decimal converted to the field's type on assignment. An exception stops at that field and
    ''' leaves the remaining fields with their previous values.
    ''' </summary>
    Sub GetDevConStatus()

        Try

            DevConStatus.SlvAddrs = NumUpDwn_Cnfg_ModBusAdr.Value
            DevConStatus.MbTcpPort = NumUpDwn_Cnfg_ModBusTcpPort.Value
            DevConStatus.EthrntEnb = ChckBx_Cnfg_EthrntEnb.Checked
            ' Each address is stored one octet per element, index 0 holding the first octet as
            ' typed on the form.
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
            ' SelectedIndex is −1 when no baud rate is selected in the combo box. That value is
            ' stored as it is.
            DevConStatus.Rs485BaudIx = CmbBx_Cnfg_Rs485_Baud.SelectedIndex

        Catch ex As Exception

            If False Then MsgBox("GetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub

End Class
End Namespace
