' Keeps the main form's sender alarm controls, parameter buffers and communication settings in
' step with shared state. For each of eight senders it sets the ranges of four staggered alarm and
' warning inputs from table minimum and maximum values. It also picks unit label texts by matching
' the sender type against localized words. Separately it loads and saves a binary parameter file
' made of three header words, the data words and a 32-bit sum, and fills or zeroes fifteen
' checksum slots in the Modbus write buffer. Finally it pulls configuration from every page, and
' the communication controls, into shared state.
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports AquaGauge
Imports System.Windows.Forms
Imports System.Timers
Imports MBCnfgData
Imports WMPLib   ''wmp.dll'


Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the ranges of sender SndIx's four alarm and warning spin boxes and track bars from the
    ''' raw table limits. Track bars work in raw units and spin boxes in tenths of them. The four
    ''' levels are offset from each other by one step, from High alarm down to Low alarm.
    ''' </summary>
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer)

        Dim PrcMaxInt As Decimal
        Dim PrcMaxValInt As Integer
        Dim MxDgt As Short
        Dim UppMinVal As Decimal
        Dim LwrMinVal As Integer
        Dim MnDgt As Short
        ' Any exception, such as an index past the buffers, ends the update and leaves the
        ' remaining controls with their old limits.
        Try

            LwrMinVal = 0
            UppMinVal = 0
            ' The raw minimum is kept as an integer for the track bars and divided by 10 for the
            ' spin boxes; for example, a raw 50 gives 5.0 in UppMinVal.
            MnDgt = MinValFnc(SndTable, SndIx)
            ' The raw minimum is cached in SndMinValBuf before any control is touched, so it is
            ' stored even if a later control assignment fails.
            SndMinValBuf(SndIx) = MnDgt
            LwrMinVal = MnDgt
            UppMinVal = MnDgt / 10

            PrcMaxValInt = 0
            PrcMaxInt = 0

            ' The maximum is split the same way: a raw 1000 gives PrcMaxInt 100.0. The spin box
            ' maxima then become 100.0, 99.9, 99.8 and 99.7, and the track bar maxima 1000, 999,
            ' 998 and 997, from High alarm down to Low alarm.
            MxDgt = MaxValFnc(SndTable, SndIx)
            ' The raw maximum is cached the same way before the controls are updated.
            SndMaxValBuf(SndIx) = MxDgt
            PrcMaxValInt = MxDgt
            PrcMaxInt = MxDgt / 10

            ' In each case Maximum is set before Minimum. The WinForms controls lower Minimum to a
            ' new Maximum that falls below it, and pull their current Value into the new range.
            ' With a raw minimum of 0, the spin box minima end as 0.3, 0.2, 0.1 and 0.0 and the
            ' track bar minima as 3, 2, 1 and 0. An index outside 0 to 7 changes no control.
            Select Case SndIx

                ' Each case repeats the same pattern for one sender's controls, suffixed Snd1 for
                ' index 0 through Snd8 for index 7.
                Case 0
                    NumUpDwn_HighAlrm_Snd1.Maximum = PrcMaxInt
                    NumUpDwn_HighWarn_Snd1.Maximum = PrcMaxInt - 0.1D
                    NumUpDwn_LowWarn_Snd1.Maximum = PrcMaxInt - 0.2D
                    NumUpDwn_LowAlrm_Snd1.Maximum = PrcMaxInt - 0.3D
                    TrckBr_HighAlrm_Snd1.Maximum = PrcMaxValInt
                    TrckBr_HighWarn_Snd1.Maximum = PrcMaxValInt - 1
                    TrckBr_LowWarn_Snd1.Maximum = PrcMaxValInt - 2
                    TrckBr_LowAlrm_Snd1.Maximum = PrcMaxValInt - 3
                    NumUpDwn_HighAlrm_Snd1.Minimum = UppMinVal + 0.3D
                    NumUpDwn_HighWarn_Snd1.Minimum = UppMinVal + 0.2D
                    NumUpDwn_LowWarn_Snd1.Minimum = UppMinVal + 0.1D
                    NumUpDwn_LowAlrm_Snd1.Minimum = UppMinVal
                    TrckBr_HighAlrm_Snd1.Minimum = LwrMinVal + 3
                    TrckBr_HighWarn_Snd1.Minimum = LwrMinVal + 2
                    TrckBr_LowWarn_Snd1.Minimum = LwrMinVal + 1
                    TrckBr_LowAlrm_Snd1.Minimum = LwrMinVal

                Case 1
                    NumUpDwn_HighAlrm_Snd2.Maximum = PrcMaxInt
                    NumUpDwn_HighWarn_Snd2.Maximum = PrcMaxInt - 0.1D
                    NumUpDwn_LowWarn_Snd2.Maximum = PrcMaxInt - 0.2D
                    NumUpDwn_LowAlrm_Snd2.Maximum = PrcMaxInt - 0.3D
                    TrckBr_HighAlrm_Snd2.Maximum = PrcMaxValInt
                    TrckBr_HighWarn_Snd2.Maximum = PrcMaxValInt - 1
                    TrckBr_LowWarn_Snd2.Maximum = PrcMaxValInt - 2
                    TrckBr_LowAlrm_Snd2.Maximum = PrcMaxValInt - 3
                    NumUpDwn_HighAlrm_Snd2.Minimum = UppMinVal + 0.3D
                    NumUpDwn_HighWarn_Snd2.Minimum = UppMinVal + 0.2D
                    NumUpDwn_LowWarn_Snd2.Minimum = UppMinVal + 0.1D
                    NumUpDwn_LowAlrm_Snd2.Minimum = UppMinVal
                    TrckBr_HighAlrm_Snd2.Minimum = LwrMinVal + 3
                    TrckBr_HighWarn_Snd2.Minimum = LwrMinVal + 2
                    TrckBr_LowWarn_Snd2.Minimum = LwrMinVal + 1
                    TrckBr_LowAlrm_Snd2.Minimum = LwrMinVal

                Case 2
                    NumUpDwn_HighAlrm_Snd3.Maximum = PrcMaxInt
                    NumUpDwn_HighWarn_Snd3.Maximum = PrcMaxInt - 0.1D
                    NumUpDwn_LowWarn_Snd3.Maximum = PrcMaxInt - 0.2D
                    NumUpDwn_LowAlrm_Snd3.Maximum = PrcMaxInt - 0.3D
                    TrckBr_HighAlrm_Snd3.Maximum = PrcMaxValInt
                    TrckBr_HighWarn_Snd3.Maximum = PrcMaxValInt - 1
                    TrckBr_LowWarn_Snd3.Maximum = PrcMaxValInt - 2
                    TrckBr_LowAlrm_Snd3.Maximum = PrcMaxValInt - 3
                    NumUpDwn_HighAlrm_Snd3.Minimum = UppMinVal + 0.3D
                    NumUpDwn_HighWarn_Snd3.Minimum = UppMinVal + 0.2D
                    NumUpDwn_LowWarn_Snd3.Minimum = UppMinVal + 0.1D
                    NumUpDwn_LowAlrm_Snd3.Minimum = UppMinVal
                    TrckBr_HighAlrm_Snd3.Minimum = LwrMinVal + 3
                    TrckBr_HighWarn_Snd3.Minimum = LwrMinVal + 2
                    TrckBr_LowWarn_Snd3.Minimum = LwrMinVal + 1
                    TrckBr_LowAlrm_Snd3.Minimum = LwrMinVal

                Case 3
                    NumUpDwn_HighAlrm_Snd4.Maximum = PrcMaxInt
                    NumUpDwn_HighWarn_Snd4.Maximum = PrcMaxInt - 0.1D
                    NumUpDwn_LowWarn_Snd4.Maximum = PrcMaxInt - 0.2D
                    NumUpDwn_LowAlrm_Snd4.Maximum = PrcMaxInt - 0.3D
                    TrckBr_HighAlrm_Snd4.Maximum = PrcMaxValInt
                    TrckBr_HighWarn_Snd4.Maximum = PrcMaxValInt - 1
                    TrckBr_LowWarn_Snd4.Maximum = PrcMaxValInt - 2
                    TrckBr_LowAlrm_Snd4.Maximum = PrcMaxValInt - 3
                    NumUpDwn_HighAlrm_Snd4.Minimum = UppMinVal + 0.3D
                    NumUpDwn_HighWarn_Snd4.Minimum = UppMinVal + 0.2D
                    NumUpDwn_LowWarn_Snd4.Minimum = UppMinVal + 0.1D
                    NumUpDwn_LowAlrm_Snd4.Minimum = UppMinVal
                    TrckBr_HighAlrm_Snd4.Minimum = LwrMinVal + 3
                    TrckBr_HighWarn_Snd4.Minimum = LwrMinVal + 2
                    TrckBr_LowWarn_Snd4.Minimum = LwrMinVal + 1
                    TrckBr_LowAlrm_Snd4.Minimum = LwrMinVal

                Case 4
                    NumUpDwn_HighAlrm_Snd5.Maximum = PrcMaxInt
                    NumUpDwn_HighWarn_Snd5.Maximum = PrcMaxInt - 0.1D
                    NumUpDwn_LowWarn_Snd5.Maximum = PrcMaxInt - 0.2D
                    NumUpDwn_LowAlrm_Snd5.Maximum = PrcMaxInt - 0.3D
                    TrckBr_HighAlrm_Snd5.Maximum = PrcMaxValInt
                    TrckBr_HighWarn_Snd5.Maximum = PrcMaxValInt - 1
                    TrckBr_LowWarn_Snd5.Maximum = PrcMaxValInt - 2
                    TrckBr_LowAlrm_Snd5.Maximum = PrcMaxValInt - 3
                    NumUpDwn_HighAlrm_Snd5.Minimum = UppMinVal + 0.3D
                    NumUpDwn_HighWarn_Snd5.Minimum = UppMinVal + 0.2D
                    NumUpDwn_LowWarn_Snd5.Minimum = UppMinVal + 0.1D
                    NumUpDwn_LowAlrm_Snd5.Minimum = UppMinVal
                    TrckBr_HighAlrm_Snd5.Minimum = LwrMinVal + 3
                    TrckBr_HighWarn_Snd5.Minimum = LwrMinVal + 2
                    TrckBr_LowWarn_Snd5.Minimum = LwrMinVal + 1
                    TrckBr_LowAlrm_Snd5.Minimum = LwrMinVal

                Case 5
                    NumUpDwn_HighAlrm_Snd6.Maximum = PrcMaxInt
                    NumUpDwn_HighWarn_Snd6.Maximum = PrcMaxInt - 0.1D
                    NumUpDwn_LowWarn_Snd6.Maximum = PrcMaxInt - 0.2D
                    NumUpDwn_LowAlrm_Snd6.Maximum = PrcMaxInt - 0.3D
                    TrckBr_HighAlrm_Snd6.Maximum = PrcMaxValInt
                    TrckBr_HighWarn_Snd6.Maximum = PrcMaxValInt - 1
                    TrckBr_LowWarn_Snd6.Maximum = PrcMaxValInt - 2
                    TrckBr_LowAlrm_Snd6.Maximum = PrcMaxValInt - 3
                    NumUpDwn_HighAlrm_Snd6.Minimum = UppMinVal + 0.3D
                    NumUpDwn_HighWarn_Snd6.Minimum = UppMinVal + 0.2D
                    NumUpDwn_LowWarn_Snd6.Minimum = UppMinVal + 0.1D
                    NumUpDwn_LowAlrm_Snd6.Minimum = UppMinVal
                    TrckBr_HighAlrm_Snd6.Minimum = LwrMinVal + 3
                    TrckBr_HighWarn_Snd6.Minimum = LwrMinVal + 2
                    TrckBr_LowWarn_Snd6.Minimum = LwrMinVal + 1
                    TrckBr_LowAlrm_Snd6.Minimum = LwrMinVal

                Case 6
                    NumUpDwn_HighAlrm_Snd7.Maximum = PrcMaxInt
                    NumUpDwn_HighWarn_Snd7.Maximum = PrcMaxInt - 0.1D
                    NumUpDwn_LowWarn_Snd7.Maximum = PrcMaxInt - 0.2D
                    NumUpDwn_LowAlrm_Snd7.Maximum = PrcMaxInt - 0.3D
                    TrckBr_HighAlrm_Snd7.Maximum = PrcMaxValInt
                    TrckBr_HighWarn_Snd7.Maximum = PrcMaxValInt - 1
                    TrckBr_LowWarn_Snd7.Maximum = PrcMaxValInt - 2
                    TrckBr_LowAlrm_Snd7.Maximum = PrcMaxValInt - 3
                    NumUpDwn_HighAlrm_Snd7.Minimum = UppMinVal + 0.3D
                    NumUpDwn_HighWarn_Snd7.Minimum = UppMinVal + 0.2D
                    NumUpDwn_LowWarn_Snd7.Minimum = UppMinVal + 0.1D
                    NumUpDwn_LowAlrm_Snd7.Minimum = UppMinVal
                    TrckBr_HighAlrm_Snd7.Minimum = LwrMinVal + 3
                    TrckBr_HighWarn_Snd7.Minimum = LwrMinVal + 2
                    TrckBr_LowWarn_Snd7.Minimum = LwrMinVal + 1
                    TrckBr_LowAlrm_Snd7.Minimum = LwrMinVal

                Case 7
                    NumUpDwn_HighAlrm_Snd8.Maximum = PrcMaxInt
                    NumUpDwn_HighWarn_Snd8.Maximum = PrcMaxInt - 0.1D
                    NumUpDwn_LowWarn_Snd8.Maximum = PrcMaxInt - 0.2D
                    NumUpDwn_LowAlrm_Snd8.Maximum = PrcMaxInt - 0.3D
                    TrckBr_HighAlrm_Snd8.Maximum = PrcMaxValInt
                    TrckBr_HighWarn_Snd8.Maximum = PrcMaxValInt - 1
                    TrckBr_LowWarn_Snd8.Maximum = PrcMaxValInt - 2
                    TrckBr_LowAlrm_Snd8.Maximum = PrcMaxValInt - 3
                    NumUpDwn_HighAlrm_Snd8.Minimum = UppMinVal + 0.3D
                    NumUpDwn_HighWarn_Snd8.Minimum = UppMinVal + 0.2D
                    NumUpDwn_LowWarn_Snd8.Minimum = UppMinVal + 0.1D
                    NumUpDwn_LowAlrm_Snd8.Minimum = UppMinVal
                    TrckBr_HighAlrm_Snd8.Minimum = LwrMinVal + 3
                    TrckBr_HighWarn_Snd8.Minimum = LwrMinVal + 2
                    TrckBr_LowWarn_Snd8.Minimum = LwrMinVal + 1
                    TrckBr_LowAlrm_Snd8.Minimum = LwrMinVal

            End Select

        Catch ex As Exception
            Dim MsgBlnFlg As Boolean = False
            If MsgBlnFlg Then
                MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub



    ''***************************************************************************************''
    ''                                                                                       ''                                                                                                                                        ''
    ''                     -SUB FOR SETING LABLE UNITS OF AN ALARM                           ''
    ''                                                                                       ''
    ''***************************************************************************************''
    ''
    ''


    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)

        Dim SndUnt1 As String
        Dim SndUnt2 As String
        Dim ExcpMsgBlnFlg As Boolean

        Try

            ' The sender type is matched by substring against localized words, tested in this
            ' order: Pressure, then Temperature, then Percentage or FuelLevel. A type text
            ' containing both the Pressure and Temperature words therefore gets the pressure
            ' units.
            If InStr(SndTyp, languageDict("Pressure")) <> 0 Then

                ' Each row of SetUnitLblStr supplies a pair of unit strings, element 0 for the
                ' first alarm unit label and element 1 for the second; row 0 is used for pressure.
                SndUnt1 = SetUnitLblStr(0)(0)
                SndUnt2 = SetUnitLblStr(0)(1)

            ElseIf InStr(SndTyp, languageDict("Temperature")) <> 0 Then

                SndUnt1 = SetUnitLblStr(1)(0)
                SndUnt2 = SetUnitLblStr(1)(1)

            ElseIf InStr(SndTyp, languageDict("Percentage")) <> 0 Or InStr(SndTyp, languageDict("FuelLevel")) <> 0 Then

                ' Percentage and fuel level senders share row 2 of the unit table.
                SndUnt1 = SetUnitLblStr(2)(0)
                SndUnt2 = SetUnitLblStr(2)(1)

            Else
                ' A type text matching none of the words shows three dashes on both labels.
                SndUnt1 = "---"
                SndUnt2 = "---"
            End If

            ' Only indexes 0 to 7 update labels, each setting the Snd1 to Snd8 label pair; any
            ' other index leaves all labels as they were.
            Select Case SndIx

                Case 0
                    Lbl_AlrmUnit1_Snd1.Text = SndUnt1
                    Lbl_AlrmUnit2_Snd1.Text = SndUnt2

                Case 1
                    Lbl_AlrmUnit1_Snd2.Text = SndUnt1
                    Lbl_AlrmUnit2_Snd2.Text = SndUnt2

                Case 2
                    Lbl_AlrmUnit1_Snd3.Text = SndUnt1
                    Lbl_AlrmUnit2_Snd3.Text = SndUnt2

                Case 3
                    Lbl_AlrmUnit1_Snd4.Text = SndUnt1
                    Lbl_AlrmUnit2_Snd4.Text = SndUnt2

                Case 4
                    Lbl_AlrmUnit1_Snd5.Text = SndUnt1
                    Lbl_AlrmUnit2_Snd5.Text = SndUnt2

                Case 5
                    Lbl_AlrmUnit1_Snd6.Text = SndUnt1
                    Lbl_AlrmUnit2_Snd6.Text = SndUnt2

                Case 6
                    Lbl_AlrmUnit1_Snd7.Text = SndUnt1
                    Lbl_AlrmUnit2_Snd7.Text = SndUnt2

                Case 7
                    Lbl_AlrmUnit1_Snd8.Text = SndUnt1
                    Lbl_AlrmUnit2_Snd8.Text = SndUnt2

            End Select

        Catch ex As Exception
            ExcpMsgBlnFlg = False
            If ExcpMsgBlnFlg Then
                MsgBox("MainFrmm/SetValLblUnitSndCntrl() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    'SUBROUTINE FOR SETTING FLAGS OF CHECK SUM BUFFER'''''


    Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)
        Dim BlnStsFlg As Boolean
        Try
            BlnStsFlg = Sts

            ' When Sts is True, checksum k (1 to 15) of ChckSumBuf is copied into MBWrRegBuf word
            ' 1 + 128 × (k − 1), the second word of each 128-word block. For example, k = 1 goes
            ' to word 1, k = 3 to 257 and k = 15 to 1793. ChckSumBuf(0) is not read.
            If BlnStsFlg = True Then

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

                ' When Sts is False the same fifteen slots are zeroed, and every other word of the
                ' buffer is left untouched.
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
            BlnStsFlg = False
            If BlnStsFlg Then
                MsgBox("SetWrRegBufChckSum() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf As UShort()) As Boolean
        ' Reads a parameter file into PrmTypInfo (three header words) and DataBuf. It returns True
        ' only when the trailing 32-bit value equals the sum of every header and data word read.
        ' DataBuf is written before the sum is checked, so callers should rely on its contents
        ' only after a True result.
        Dim DataAccsFlg As Boolean = False
        Dim Ix As Integer
        Dim TtlByt As Integer
        Dim RsvDtUint16 As UInt16
        Dim PrmFileLenByt As Integer
        Dim IX2 As Integer
        Dim IX3 As Integer
        Dim MdBusPrmFileStr As System.IO.FileStream = Nothing
        Try
            ' The file is opened read-only; a missing or locked file makes the constructor throw,
            ' and the catch returns False.
            MdBusPrmFileStr = New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
            Dim FileReader As New System.IO.BinaryReader(MdBusPrmFileStr)
            TtlByt = 0
            RsvDtUint16 = 0
            Ix = 0

            ' The data word count comes from getPrmFileLength, given the file size in bytes; half
            ' of its byte result is the number of UInt16 words read after the header.
            PrmFileLenByt = getPrmFileLength(CInt(MdBusPrmFileStr.Length))

            ' Files under 3844 bytes are rejected before anything is read. A file written by
            ' PrmtrsSaveToPrm is 4106 bytes long: 6 header bytes, 2048 data words and the 4-byte
            ' sum.
            If MdBusPrmFileStr.Length >= 3844 Then

                ' The first three words go to PrmTypInfo and are counted in the sum exactly like
                ' the data words.
                For IX2 = 0 To 2
                    ' BinaryReader reads little-endian UInt16 values, matching what BinaryWriter
                    ' writes on save.
                    RsvDtUint16 = FileReader.ReadUInt16()
                    TtlByt += RsvDtUint16
                    PrmTypInfo(IX2) = RsvDtUint16
                Next
                For IX3 = 0 To ((PrmFileLenByt / 2) - 1)
                    RsvDtUint16 = FileReader.ReadUInt16()
                    ' The running sum is an Integer of unsigned 16-bit words, so even 2051 words
                    ' of 65535 stay near 134 million, far below its limit, and it never goes
                    ' negative.
                    TtlByt += RsvDtUint16
                    DataBuf(IX3) = RsvDtUint16
                Next

                ' For example, header words 1, 2 and 3 with all-zero data must be followed by the
                ' UInt32 value 6. The And with &HFFFFFFFF leaves the non-negative sum unchanged
                ' before the conversion.
                If FileReader.ReadUInt32() = Convert.ToUInt32(TtlByt And &HFFFFFFFF) Then
                    DataAccsFlg = True
                Else
                    DataAccsFlg = False
                    ' On a mismatch the header info is cleared, so no type information from a
                    ' failed load is left behind.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                DataAccsFlg = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            FileReader.Close()
            MdBusPrmFileStr.Close()

        Catch ex As Exception
            ' A read past the end of the file, a missing file or a DataBuf too small for the word
            ' count all land here. The header info is cleared, the stream closed and False
            ' returned.
            MsgBox(languageDict("ParametersLoadFromFile") & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If MdBusPrmFileStr IsNot Nothing Then MdBusPrmFileStr.Close()
            Return False
        End Try
        ' The success path returns through the function name, carrying DataAccsFlg from the sum
        ' check.
        PrmtrsLoadToPrm = DataAccsFlg
    End Function

    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf As UShort()) As Boolean
        ' Writes the layout PrmtrsLoadToPrm expects: the three PrmTypInfo words, exactly 2048
        ' words of DataBuf, and the sum of all of them as a UInt32. DataBuf must therefore hold at
        ' least 2048 elements.
        Dim TtlByt As Integer
        Dim IX2 As Integer
        Dim IX3 As Integer
        Dim MdBusPrmFileStr As System.IO.FileStream = Nothing

        Try
            ' FileMode.Create replaces any existing file of the same name.
            MdBusPrmFileStr = New System.IO.FileStream(filename, IO.FileMode.Create, IO.FileAccess.Write)
            Dim FileWriter As New System.IO.BinaryWriter(MdBusPrmFileStr)

            TtlByt = 0
            ' Header words are written and summed in the same order the loader reads them.
            For IX2 = 0 To 2
                TtlByt += PrmTypInfo(IX2)
                FileWriter.Write(PrmTypInfo(IX2))
            Next
            For IX3 = 0 To 2047
                TtlByt += DataBuf(IX3)
                FileWriter.Write(DataBuf(IX3))
            Next

            ' The sum is built the same way as on load, so a save followed by a load checks out as
            ' long as the loader reads the same number of words.
            FileWriter.Write(Convert.ToUInt32(TtlByt And &HFFFFFFFF))
            FileWriter.Close()
            MdBusPrmFileStr.Close()

        Catch ex As Exception
            ' The close is wrapped in its own Try so a second failure cannot escape. Whatever was
            ' written before the error stays in the file on disk.
            If MdBusPrmFileStr IsNot Nothing Then
                Try
                    MdBusPrmFileStr.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function


    ''*********************************************************************** ''
    ''                                                                       ''
    ''         SUBROUTINE FOR GET THE CONFIGURE DATA FROM EACH PAGE          ''
    ''                                                                       ''
    ''*********************************************************************** ''
    ''
    ''


    Private Sub GetAllPageCnfgData()


        Try

            ' The page readers run first, then the InitGetCnfg routines. All calls share one Try,
            ' so an exception in any call skips every call after it.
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

            ' Sender pages are read one per sender, 1 to 8, after the input and output pages.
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


        Catch ex As Exception
            Dim ExcptMsgBlnFlg As Boolean
            ExcptMsgBlnFlg = False
            If ExcptMsgBlnFlg Then
                MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''*********************************************************************** ''
    ''                                                                       ''
    ''       SUBROUTINE FOR GET DEVICE COMMUNICATION STATUS FROM UI          ''
    ''                                                                       ''
    ''*********************************************************************** ''
    ''
    ''

    Public Sub GetDevConStatus()
        Try

            ' Copies the communication settings from the configuration page controls into the
            ' shared DevConStatus, field by field, with no checks beyond each control's own range.
            ' An exception partway through leaves the fields before it updated and the rest
            ' unchanged.
            DevConStatus.SlvAddrs = NumUpDwn_Cnfg_ModBusAdr.Value
            DevConStatus.MbTcpPort = NumUpDwn_Cnfg_ModBusTcpPort.Value
            DevConStatus.EthrntEnb = ChckBx_Cnfg_EthrntEnb.Checked

            ' Each address is stored as four octets: index 0 comes from the Oct1 control through
            ' index 3 from Oct4. For example, controls showing 192, 168, 1 and 10 fill indexes 0
            ' to 3 in that order.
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
            ' SelectedIndex is the position in the baud list and is −1 when nothing is selected.
            DevConStatus.Rs485BaudIx = CmbBx_Cnfg_Rs485_Baud.SelectedIndex

        Catch ex As Exception
            Dim MsgBlnFlg As Boolean = False
            If MsgBlnFlg Then
                MsgBox("GetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


End Class
End Namespace
