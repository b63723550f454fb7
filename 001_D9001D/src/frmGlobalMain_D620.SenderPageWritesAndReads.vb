' Moves sender settings between the stored parameter records (CnfgSnd01Prm, CnfgSnd23Prm) and a
' DK_SenderD650 page control. The loaders decode the packed 16-bit type word with ParseSndData and
' set the combo boxes through SetCmbBxIndex. They copy the 16-point table into
' ModBusRam.SndUsr_Define and then into one row of SndTable, match that row to a named input type
' with CompareSender, and clamp the stored limits into the trackbars. The savers go the other way:
' they read the combo indices and check boxes, pack them with RevParseSndData, copy the SndTable
' row back, and write the page texts into the fixed byte buffers. SndTable is shared state indexed
' by sender (rows 0 to 3), so a loader must fill a row before CompareSender or a saver reads it.
Imports System.Math
Imports System.Convert
Imports System.Array
Imports System.IO.Ports
Imports System.Data.SqlClient

Imports Microsoft.VisualBasic.PowerPacks
Imports VB = Microsoft.VisualBasic

Imports AxWMPLib


Imports DK_MultiControls '-----------23.02.2022



Namespace D9001D
Partial Public Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads sensor 2 (the Snd2 fields of CnfgSnd23Prm) into the page. Any exception ends the load
    ''' at that step, so later controls keep whatever they held before. Its message is shown.
    ''' </summary>
    Private Sub SetPageSnd3Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)

        Try
            Dim Ix As Integer
            Dim Snd0TypParam As UInt16
            Dim SndTypData As SndTypDataPars
            Dim ValStr As String


            Dim Val1 As Decimal
            Dim Val2 As Short

            ' Sender 2's type word lives in CnfgSnd23Prm; it is decoded once, and every combo and
            ' check box below is set from the decoded fields.
            Snd0TypParam = CnfgSnd23Prm.Snd2TypParam
            SndTypData = ParseSndData(Snd0TypParam)
            ' SetCmbBxIndex clamps each decoded field into the list range, so a type code of 15 on
            ' a four-item list selects index 3 instead of throwing.
            SetCmbBxIndex(cntrl.CmbBx_SndTyp_Snd, SndTypData.SndTyp)         '26.04.2021
            SetCmbBxIndex(cntrl.CmbBx_AlrmTyp_Snd, SndTypData.AlarmLvl)       '26.04.2021
            SetCmbBxIndex(cntrl.CmbBx_AlrmHndl_Snd, SndTypData.AlarmHnd)       '26.04.2021
            SetCmbBxIndex(cntrl.CmbBx_OpnAlrm_Snd, SndTypData.AlarmOpn)          '26.04.2021

            ' The stored table is flat with interleaved pairs: element 2*Ix is column 0 and 2*Ix+1
            ' is column 1, so point 3 comes from elements 6 and 7. ModBusRam.SndUsr_Define is
            ' overwritten here and holds sender 2's table after the load.
            For Ix = 0 To 15
                ModBusRam.SndUsr_Define(Ix, 0) = CnfgSnd23Prm.Snd2Table(2 * Ix)
                ModBusRam.SndUsr_Define(Ix, 1) = CnfgSnd23Prm.Snd2Table(2 * Ix + 1)
            Next

            ' Row 2 of SndTable is the copy that CompareSender reads next and that a later save
            ' writes back.
            For Ix = 0 To 15
                SndTable(2, Ix, 0) = ModBusRam.SndUsr_Define(Ix, 0)
                SndTable(2, Ix, 1) = ModBusRam.SndUsr_Define(Ix, 1)
            Next

            ' Runs before the limit clamps further down, which read the trackbar Minimum and
            ' Maximum as they stand after this call.
            SetMaxValSndCntrl(2, cntrl)

            ' Must follow the type combo being set, because its SelectedIndex is passed in;
            ' CompareSender returns "---" when no known table matches.
            ValStr = CompareSender(listOfSenderValuesDict, 16, SndTable, 2, cntrl.CmbBx_SndTyp_Snd.SelectedIndex, allSenderTypeDict, allSenderDict)
            cntrl.CmbBx_InpTyp_Snd.SelectedItem = ValStr '08.11.2022     

            ' ChrToStr turns each byte into one character without trimming, so the space padding
            ' that the savers write comes back as trailing spaces.
            cntrl.MskdTxtBx_SndName_Snd.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)
            cntrl.MskdTxtBx_LowAlrm_Snd.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
            cntrl.MskdTxtBx_HighAlrm_Snd.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)


            ' The four enable flags come from bits 12 to 15 of the type word (see ParseSndData).
            If SndTypData.LoAlrm = 1 Then                          ' Low Alarm Enable ?
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = False
            End If

            If SndTypData.LoWarn = 1 Then                           ' Low Warn Enable ?
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = False
            End If

            If SndTypData.HiAlrm = 1 Then                           ' High Alarm Enable ?
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = False
            End If

            If SndTypData.HiWarn = 1 Then                            ' High Warn Enable ?
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = False
            End If

            ' Only enabled limits are loaded; a disabled limit leaves its trackbar and up/down
            ' control at whatever value they held before.
            Val1 = 0.0
            Val2 = 0
            ' Stored limits are in tenths. The raw value is clamped to the trackbar range and
            ' shown there, and the up/down control shows it divided by 10, so 235 becomes 23.5. If
            ' that result falls outside the up/down control's own range, the setter throws and the
            ' Catch ends the load at this step.
            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked Then
                Val2 = CnfgSnd23Prm.Snd2LowAlrmLim
                If Val2 > cntrl.TrckBr_LowAlrm_Snd.Maximum Then Val2 = cntrl.TrckBr_LowAlrm_Snd.Maximum
                If Val2 < cntrl.TrckBr_LowAlrm_Snd.Minimum Then Val2 = cntrl.TrckBr_LowAlrm_Snd.Minimum
                cntrl.TrckBr_LowAlrm_Snd.Value = Val2
                Val1 = Val2
                cntrl.NumUpDwn_LowAlrm_Snd.Value = Val1 / 10
            End If

            ' Same tenths handling as the low alarm, using the low-warning limit.
            If cntrl.ChckBx_LowWarnEnb_Snd.Checked Then
                Val2 = CnfgSnd23Prm.Snd2LowWarnLim
                If Val2 > cntrl.TrckBr_LowWarn_Snd.Maximum Then Val2 = cntrl.TrckBr_LowWarn_Snd.Maximum
                If Val2 < cntrl.TrckBr_LowWarn_Snd.Minimum Then Val2 = cntrl.TrckBr_LowWarn_Snd.Minimum
                cntrl.TrckBr_LowWarn_Snd.Value = Val2
                Val1 = Val2
                cntrl.NumUpDwn_LowWarn_Snd.Value = Val1 / 10
            End If

            ' Same tenths handling, using the high-alarm limit.
            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked Then
                Val2 = CnfgSnd23Prm.Snd2HighAlrmLim
                If Val2 > cntrl.TrckBr_HighAlrm_Snd.Maximum Then Val2 = cntrl.TrckBr_HighAlrm_Snd.Maximum
                If Val2 < cntrl.TrckBr_HighAlrm_Snd.Minimum Then Val2 = cntrl.TrckBr_HighAlrm_Snd.Minimum
                cntrl.TrckBr_HighAlrm_Snd.Value = Val2
                Val1 = Val2
                cntrl.NumUpDwn_HighAlrm_Snd.Value = Val1 / 10
            End If

            ' Same tenths handling, using the high-warning limit.
            If cntrl.ChckBx_HighWarnEnb_Snd.Checked Then
                Val2 = CnfgSnd23Prm.Snd2HighWarnLim
                If Val2 > cntrl.TrckBr_HighWarn_Snd.Maximum Then Val2 = cntrl.TrckBr_HighWarn_Snd.Maximum
                If Val2 < cntrl.TrckBr_HighWarn_Snd.Minimum Then Val2 = cntrl.TrckBr_HighWarn_Snd.Minimum
                cntrl.TrckBr_HighWarn_Snd.Value = Val2
                Val1 = Val2
                cntrl.NumUpDwn_HighWarn_Snd.Value = Val1 / 10
            End If

        Catch ex As Exception
            MsgBox("SetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    '--------------16.10.2025
    Private Sub SetPageSnd4Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)

        ' Uses the same steps as the sender 2 loader, but reads the Snd3 fields of CnfgSnd23Prm
        ' and fills SndTable row 3. Any exception ends the load at that step, and its message is
        ' shown.
        Try
            Dim Ix As Integer
            Dim Snd0TypParam As UInt16
            Dim SndTypData As SndTypDataPars
            Dim ValStr As String


            Dim Val1 As Decimal
            Dim Val2 As Short

            ' Sender 3's type word; its bit layout is the one decoded in ParseSndData.
            Snd0TypParam = CnfgSnd23Prm.Snd3TypParam
            SndTypData = ParseSndData(Snd0TypParam)
            SetCmbBxIndex(cntrl.CmbBx_SndTyp_Snd, SndTypData.SndTyp)         '26.04.2021
            SetCmbBxIndex(cntrl.CmbBx_AlrmTyp_Snd, SndTypData.AlarmLvl)       '26.04.2021
            SetCmbBxIndex(cntrl.CmbBx_AlrmHndl_Snd, SndTypData.AlarmHnd)       '26.04.2021
            SetCmbBxIndex(cntrl.CmbBx_OpnAlrm_Snd, SndTypData.AlarmOpn)          '26.04.2021

            ' Same interleaved unpacking; afterwards ModBusRam.SndUsr_Define holds sender 3's
            ' table, replacing anything a previous load put there.
            For Ix = 0 To 15
                ModBusRam.SndUsr_Define(Ix, 0) = CnfgSnd23Prm.Snd3Table(2 * Ix)
                ModBusRam.SndUsr_Define(Ix, 1) = CnfgSnd23Prm.Snd3Table(2 * Ix + 1)
            Next

            ' Row 3 must be filled before CompareSender is called with index 3.
            For Ix = 0 To 15
                SndTable(3, Ix, 0) = ModBusRam.SndUsr_Define(Ix, 0)
                SndTable(3, Ix, 1) = ModBusRam.SndUsr_Define(Ix, 1)
            Next

            SetMaxValSndCntrl(3, cntrl)

            ' Matches row 3 against the known tables; "---" means no match.
            ValStr = CompareSender(listOfSenderValuesDict, 16, SndTable, 3, cntrl.CmbBx_SndTyp_Snd.SelectedIndex, allSenderTypeDict, allSenderDict)
            cntrl.CmbBx_InpTyp_Snd.SelectedItem = ValStr '08.11.2022     

            cntrl.MskdTxtBx_SndName_Snd.Text = ChrToStr(CnfgSnd23Prm.Snd3NameStr)
            cntrl.MskdTxtBx_LowAlrm_Snd.Text = ChrToStr(CnfgSnd23Prm.Snd3LowAlrmStr)
            cntrl.MskdTxtBx_HighAlrm_Snd.Text = ChrToStr(CnfgSnd23Prm.Snd3HighAlrmStr)


            If SndTypData.LoAlrm = 1 Then                          ' Low Alarm Enable ?
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = False
            End If

            If SndTypData.LoWarn = 1 Then                           ' Low Warn Enable ?
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = False
            End If

            If SndTypData.HiAlrm = 1 Then                           ' High Alarm Enable ?
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = False
            End If

            If SndTypData.HiWarn = 1 Then                            ' High Warn Enable ?
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = False
            End If

            Val1 = 0.0
            Val2 = 0
            ' Limits are in tenths as in the sender 2 loader: clamp to the trackbar, then divide
            ' by 10 for the up/down control.
            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked Then
                Val2 = CnfgSnd23Prm.Snd3LowAlrmLim
                If Val2 > cntrl.TrckBr_LowAlrm_Snd.Maximum Then Val2 = cntrl.TrckBr_LowAlrm_Snd.Maximum
                If Val2 < cntrl.TrckBr_LowAlrm_Snd.Minimum Then Val2 = cntrl.TrckBr_LowAlrm_Snd.Minimum
                cntrl.TrckBr_LowAlrm_Snd.Value = Val2
                Val1 = Val2
                cntrl.NumUpDwn_LowAlrm_Snd.Value = Val1 / 10
            End If

            If cntrl.ChckBx_LowWarnEnb_Snd.Checked Then
                Val2 = CnfgSnd23Prm.Snd3LowWarnLim
                If Val2 > cntrl.TrckBr_LowWarn_Snd.Maximum Then Val2 = cntrl.TrckBr_LowWarn_Snd.Maximum
                If Val2 < cntrl.TrckBr_LowWarn_Snd.Minimum Then Val2 = cntrl.TrckBr_LowWarn_Snd.Minimum
                cntrl.TrckBr_LowWarn_Snd.Value = Val2
                Val1 = Val2
                cntrl.NumUpDwn_LowWarn_Snd.Value = Val1 / 10
            End If

            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked Then
                Val2 = CnfgSnd23Prm.Snd3HighAlrmLim
                If Val2 > cntrl.TrckBr_HighAlrm_Snd.Maximum Then Val2 = cntrl.TrckBr_HighAlrm_Snd.Maximum
                If Val2 < cntrl.TrckBr_HighAlrm_Snd.Minimum Then Val2 = cntrl.TrckBr_HighAlrm_Snd.Minimum
                cntrl.TrckBr_HighAlrm_Snd.Value = Val2
                Val1 = Val2
                cntrl.NumUpDwn_HighAlrm_Snd.Value = Val1 / 10
            End If

            If cntrl.ChckBx_HighWarnEnb_Snd.Checked Then
                Val2 = CnfgSnd23Prm.Snd3HighWarnLim
                If Val2 > cntrl.TrckBr_HighWarn_Snd.Maximum Then Val2 = cntrl.TrckBr_HighWarn_Snd.Maximum
                If Val2 < cntrl.TrckBr_HighWarn_Snd.Minimum Then Val2 = cntrl.TrckBr_HighWarn_Snd.Minimum
                cntrl.TrckBr_HighWarn_Snd.Value = Val2
                Val1 = Val2
                cntrl.NumUpDwn_HighWarn_Snd.Value = Val1 / 10
            End If

        Catch ex As Exception
            MsgBox("SetPageSnd4Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub


    ''' <summary>
    ''' Keeps the index inside the list. Too large selects the last item and negative selects the
    ''' first. On an empty list, a non-negative index sets SelectedIndex to -1. A negative index on
    ''' an empty list throws, and that error is swallowed without a message.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As System.Windows.Forms.ComboBox, ByVal Ix As Integer)

        Try
            If Ix > (CmbBx.Items.Count - 1) Then                            '06.03.2019
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If

        Catch ex As Exception
            If 0 Then MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Decodes the type word low bit first: bits 0-3 SndTyp, 4-6 UnUsed, 7 AlarmLvl, 8-9 AlarmHnd,
    ''' 10-11 AlarmOpn, 12 LoAlrm, 13 LoWarn, 14 HiAlrm, 15 HiWarn. For example, &amp;H9385 gives
    ''' SndTyp 5, UnUsed 0, AlarmLvl 1, AlarmHnd 3, AlarmOpn 0, LoAlrm 1, LoWarn 0, HiAlrm 0 and
    ''' HiWarn 1.
    ''' </summary>
    Private Function ParseSndData(ByVal Val As UInt16) As SndTypDataPars

        Dim SndTypData As SndTypDataPars

        Try
            Dim TmpVal As UInt16

            TmpVal = Val
            ' Each step masks the field's width from the low end and then shifts it away, so the
            ' shift amounts must equal the mask widths for the later fields to line up.
            SndTypData.SndTyp = CInt(TmpVal And 15)                     ' Sender type
            TmpVal = TmpVal >> 4
            SndTypData.UnUsed = CInt(TmpVal And 7)                      ' unused 3 Bits
            TmpVal = TmpVal >> 3
            SndTypData.AlarmLvl = CInt(TmpVal And 1)                    ' Alarm level
            TmpVal = TmpVal >> 1
            SndTypData.AlarmHnd = CInt(TmpVal And 3)                    ' Alarm handling
            TmpVal = TmpVal >> 2
            SndTypData.AlarmOpn = CInt(TmpVal And 3)                    ' Alarm contact                   
            TmpVal = TmpVal >> 2

            SndTypData.LoAlrm = CInt(TmpVal And 1)                    ' Lo Alarm enable/disable
            TmpVal = TmpVal >> 1
            SndTypData.LoWarn = CInt(TmpVal And 1)                    ' Lo Warn enable/disable
            TmpVal = TmpVal >> 1
            SndTypData.HiAlrm = CInt(TmpVal And 1)                    ' Hi Alarm enable/disable
            TmpVal = TmpVal >> 1
            SndTypData.HiWarn = CInt(TmpVal And 1)                    ' Hi Warn enable/disable

            Return SndTypData

        Catch ex As Exception
            If 0 Then MsgBox("ParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' On any exception, every field is returned as zero.
            SndTypData.SndTyp = 0
            SndTypData.UnUsed = 0
            SndTypData.AlarmLvl = 0
            SndTypData.AlarmHnd = 0
            SndTypData.AlarmOpn = 0
            SndTypData.LoAlrm = 0
            SndTypData.LoWarn = 0
            SndTypData.HiAlrm = 0
            SndTypData.HiWarn = 0
            Return SndTypData
        End Try

    End Function


    '----------------------------Change 15.10.2025

    Private Function CompareSender(listXMLSender As List(Of Dictionary(Of Integer, Integer)), ByVal numOfSender As Integer, sndOfTbl As Short(,,), ByVal idxOfSender As Integer, ByVal slctCmbBxSndTypIdx As Integer,
              dictXMLSenderType As Dictionary(Of Integer, Integer), dictXMLSenderText As Dictionary(Of Integer, String)) As String

        ' Scans the known tables in list order and compares only those with exactly numOfSender
        ' pairs. Each pair is compared, in the dictionary's enumeration order, with row
        ' idxOfSender of sndOfTbl: the key against column 0 and the value against column 1. The
        ' first mismatch abandons that table.
        Dim retValStr As String = "---"

        Try

            ' Exit For inside the inner loop leaves only that table, so the scan goes on and a
            ' later full match overwrites the result: the last matching table wins.
            For i As Integer = 0 To listXMLSender.Count - 1
                If listXMLSender.Item(i).Count = numOfSender Then
                    Dim counter = 0
                    For Each entry As KeyValuePair(Of Integer, Integer) In listXMLSender(i)
                        If entry.Key <> sndOfTbl(idxOfSender, counter, 0) Or entry.Value <> sndOfTbl(idxOfSender, counter, 1) Then
                            Exit For
                        End If
                        counter += 1
                        ' A full match alone is not enough; the input type derived from the
                        ' selected sender type must also equal the type recorded for list position
                        ' i.
                        If counter = numOfSender Then
                            Dim foundAnalogInpTypeIndex As Integer = FindSelectAnalogInputType(slctCmbBxSndTypIdx)
                            ' Both dictionaries are keyed by list position, so a position missing
                            ' from either throws here. The Catch then returns "---", even if an
                            ' earlier table already matched.
                            If foundAnalogInpTypeIndex = dictXMLSenderType(i) Then
                                retValStr = dictXMLSenderText(i)
                                Exit For
                            End If
                        End If

                    Next

                End If
            Next

        Catch ex As Exception
            If 0 Then MessageBox.Show(ex.Message + vbCr & vbLf + "CompareSender()-->",
                                            MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Any failure in the scan yields "---" instead of a partial result.
            retValStr = "---"
        End Try
        Return retValStr
    End Function
    '--------------------------------------------------End of Changes

    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String
        ' Builds the string one byte at a time with Chr, so bytes above 127 are mapped through the
        ' current ANSI code page. Trailing padding is kept, and a missing buffer returns ""
        ' through the Catch.
        Try
            Dim i As Integer

            Dim ValStr As String
            ValStr = ""

            For i = 0 To (ChrBuf.Length - 1)
                ValStr = ValStr & Chr(ChrBuf(i))
            Next i

            Return ValStr

        Catch ex As Exception
            If 0 Then MsgBox("ChrToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Writes the page back into sender 0's fields of CnfgSnd01Prm, mirroring the loaders. An
    ''' exception silently ends the save at that step, so earlier fields are already updated and
    ''' later ones keep their old values.
    ''' </summary>
    Private Sub GetPageSnd1Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)

        Try
            Dim Ix As Integer
            Dim Snd0TypParam As UInt16

            Dim SndTypData As SndTypDataPars
            Dim ChrBuf As Byte()


            ' SelectedIndex is -1 when nothing is selected, and that value is passed on as is.
            SndTypData.SndTyp = cntrl.CmbBx_SndTyp_Snd.SelectedIndex
            SndTypData.UnUsed = 0
            SndTypData.AlarmLvl = cntrl.CmbBx_AlrmTyp_Snd.SelectedIndex
            SndTypData.AlarmHnd = cntrl.CmbBx_AlrmHndl_Snd.SelectedIndex       '26.04.2021         
            SndTypData.AlarmOpn = cntrl.CmbBx_OpnAlrm_Snd.SelectedIndex       '26.04.2021         

            ' Limits are stored in tenths. CShort rounds half to even, so an up/down value of
            ' 23.45 gives 234.5, which is stored as 234. A disabled limit is stored as 0, not left
            ' unchanged.
            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked Then
                SndTypData.LoAlrm = 1
                CnfgSnd01Prm.Snd0LowAlrmLim = CShort(cntrl.NumUpDwn_LowAlrm_Snd.Value * 10) '13.10.2025
            Else
                SndTypData.LoAlrm = 0
                CnfgSnd01Prm.Snd0LowAlrmLim = 0   '13.10.2025
            End If
            If cntrl.ChckBx_LowWarnEnb_Snd.Checked Then
                SndTypData.LoWarn = 1
                CnfgSnd01Prm.Snd0LowWarnLim = CShort(cntrl.NumUpDwn_LowWarn_Snd.Value * 10) '13.10.2025
            Else
                SndTypData.LoWarn = 0
                CnfgSnd01Prm.Snd0LowWarnLim = 0   '13.10.2025
            End If
            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked Then
                SndTypData.HiAlrm = 1
                CnfgSnd01Prm.Snd0HighAlrmLim = CShort(cntrl.NumUpDwn_HighAlrm_Snd.Value * 10) '13.10.2025
            Else
                SndTypData.HiAlrm = 0
                CnfgSnd01Prm.Snd0HighAlrmLim = 0    '13.10.2025
            End If
            If cntrl.ChckBx_HighWarnEnb_Snd.Checked Then
                SndTypData.HiWarn = 1
                CnfgSnd01Prm.Snd0HighWarnLim = CShort(cntrl.NumUpDwn_HighWarn_Snd.Value * 10) '13.10.2025
            Else
                SndTypData.HiWarn = 0
                CnfgSnd01Prm.Snd0HighWarnLim = 0   '13.10.2025
            End If

            ' The packed result becomes the type word that ParseSndData decodes when the page is
            ' loaded.
            Snd0TypParam = RevParseSndData(SndTypData)
            CnfgSnd01Prm.Snd0TypParam = Snd0TypParam

            ' Packs row 0 of SndTable back into the interleaved layout, column 0 at 2*Ix and
            ' column 1 at 2*Ix+1. This page does not edit the row; it holds whatever last filled
            ' SndTable row 0.
            For Ix = 0 To 15
                CnfgSnd01Prm.Snd0Table(2 * Ix) = SndTable(0, Ix, 0)
                CnfgSnd01Prm.Snd0Table(2 * Ix + 1) = SndTable(0, Ix, 1)
            Next

            ' Each buffer goes through FlushToChr with a space before the new text is copied over
            ' its start, so bytes past the new text's length hold what FlushToChr leaves rather
            ' than the old text.
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, Chr(32))
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, Chr(32))  '13.10.2025
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, Chr(32))  '13.10.2025

            ' Copying starts at index 0 for the length of the converted text. Text longer than the
            ' buffer throws once the buffer end is passed, leaving the leading bytes written and
            ' the later strings not saved.
            ChrBuf = StrToChr(cntrl.MskdTxtBx_SndName_Snd.Text)
            For Ix = 0 To (ChrBuf.Length - 1)
                CnfgSnd01Prm.Snd0NameStr(Ix) = ChrBuf(Ix)        '---Store Snd0Name
            Next Ix
            ChrBuf = StrToChr(cntrl.MskdTxtBx_LowAlrm_Snd.Text)
            For Ix = 0 To (ChrBuf.Length - 1)
                CnfgSnd01Prm.Snd0LowAlrmStr(Ix) = ChrBuf(Ix)    '13.10.2025     '---Store Snd0LowAlarm
            Next Ix
            ChrBuf = StrToChr(cntrl.MskdTxtBx_HighAlrm_Snd.Text)
            For Ix = 0 To (ChrBuf.Length - 1)
                CnfgSnd01Prm.Snd0HighAlrmStr(Ix) = ChrBuf(Ix)  '13.10.2025      '---Store Snd0HighAlarm
            Next Ix


        Catch ex As Exception
            If 0 Then MsgBox("GetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
    '-----29.11.2022------------start--------
    Private Sub GetPageSnd2Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)

        ' Uses the same steps as the sender 0 saver, but writes the Snd1 fields of CnfgSnd01Prm
        ' and reads SndTable row 1. Exceptions also end the save silently at the failing step.
        Try
            Dim Ix As Integer
            Dim Snd0TypParam As UInt16

            Dim SndTypData As SndTypDataPars
            Dim ChrBuf As Byte()


            SndTypData.SndTyp = cntrl.CmbBx_SndTyp_Snd.SelectedIndex
            SndTypData.UnUsed = 0
            SndTypData.AlarmLvl = cntrl.CmbBx_AlrmTyp_Snd.SelectedIndex
            SndTypData.AlarmHnd = cntrl.CmbBx_AlrmHndl_Snd.SelectedIndex       '26.04.2021         
            SndTypData.AlarmOpn = cntrl.CmbBx_OpnAlrm_Snd.SelectedIndex       '26.04.2021         

            ' Same tenths conversion as sender 0; a disabled limit is written as 0.
            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked Then
                SndTypData.LoAlrm = 1
                CnfgSnd01Prm.Snd1LowAlrmLim = CShort(cntrl.NumUpDwn_LowAlrm_Snd.Value * 10) '13.10.2025
            Else
                SndTypData.LoAlrm = 0
                CnfgSnd01Prm.Snd1LowAlrmLim = 0   '13.10.2025
            End If
            If cntrl.ChckBx_LowWarnEnb_Snd.Checked Then
                SndTypData.LoWarn = 1
                CnfgSnd01Prm.Snd1LowWarnLim = CShort(cntrl.NumUpDwn_LowWarn_Snd.Value * 10) '13.10.2025
            Else
                SndTypData.LoWarn = 0
                CnfgSnd01Prm.Snd1LowWarnLim = 0   '13.10.2025
            End If
            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked Then
                SndTypData.HiAlrm = 1
                CnfgSnd01Prm.Snd1HighAlrmLim = CShort(cntrl.NumUpDwn_HighAlrm_Snd.Value * 10) '13.10.2025
            Else
                SndTypData.HiAlrm = 0
                CnfgSnd01Prm.Snd1HighAlrmLim = 0    '13.10.2025
            End If
            If cntrl.ChckBx_HighWarnEnb_Snd.Checked Then
                SndTypData.HiWarn = 1
                CnfgSnd01Prm.Snd1HighWarnLim = CShort(cntrl.NumUpDwn_HighWarn_Snd.Value * 10) '13.10.2025
            Else
                SndTypData.HiWarn = 0
                CnfgSnd01Prm.Snd1HighWarnLim = 0   '13.10.2025
            End If

            ' Stored as Snd1TypParam, using the same bit layout that ParseSndData decodes.
            Snd0TypParam = RevParseSndData(SndTypData)
            CnfgSnd01Prm.Snd1TypParam = Snd0TypParam

            ' Row 1 of SndTable is packed back into the interleaved pairs of Snd1Table.
            For Ix = 0 To 15
                CnfgSnd01Prm.Snd1Table(2 * Ix) = SndTable(1, Ix, 0)
                CnfgSnd01Prm.Snd1Table(2 * Ix + 1) = SndTable(1, Ix, 1)
            Next

            ' The three sender 1 buffers go through FlushToChr with a space before the page texts
            ' are copied in.
            FlushToChr(CnfgSnd01Prm.Snd1NameStr, Chr(32))
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, Chr(32))  '13.10.2025
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, Chr(32))  '13.10.2025

            ' An overlong text throws partway through, leaving the remaining strings unsaved.
            ChrBuf = StrToChr(cntrl.MskdTxtBx_SndName_Snd.Text)
            For Ix = 0 To (ChrBuf.Length - 1)
                CnfgSnd01Prm.Snd1NameStr(Ix) = ChrBuf(Ix)        '---Store Snd1Name
            Next Ix
            ChrBuf = StrToChr(cntrl.MskdTxtBx_LowAlrm_Snd.Text)
            For Ix = 0 To (ChrBuf.Length - 1)
                CnfgSnd01Prm.Snd1LowAlrmStr(Ix) = ChrBuf(Ix)    '13.10.2025     '---Store Snd1LowAlarm
            Next Ix
            ChrBuf = StrToChr(cntrl.MskdTxtBx_HighAlrm_Snd.Text)
            For Ix = 0 To (ChrBuf.Length - 1)
                CnfgSnd01Prm.Snd1HighAlrmStr(Ix) = ChrBuf(Ix)  '13.10.2025      '---Store Snd1HighAlarm
            Next Ix


        Catch ex As Exception
            If 0 Then MsgBox("GetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
    '-----29.11.2022------------end--------


End Class

End Namespace
