' Sends an eight-sector language buffer to a connected device and drives the threshold editors of
' the D650 sender pages. WriteLngToDevice copies each 2048-entry slice of LngWriteBufTmp into
' MBWrRegBuf and writes it. It then writes a per-sector command and polls a status bit through
' CheckIAP_Status before moving to the next sector, and it sends the same sector again after a
' failure. On the sender pages, the type and input-type combo handlers load a value table into
' SndTable. SetMaxValSndCntrl turns that table's extremes into control limits, and the
' value-changed and scroll handlers keep the four thresholds ordered, with trackbars holding ten
' times the numeric box values. Every sender handler takes its page index from the last two digits
' of the owning control's name; that index selects entries in SndTable, SndTypIx and the min/max
' buffers.
Imports D9001D.MBVariable
Imports D9001D.ModBusRam
Imports D9001D.MainControlModule
Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    '#-----------------------------------------------------------------------------------------#
    '#-----------------------------------------------------------------------------------------#

    Private Sub WriteLngToDevice()
        ' Saves the state of each button and this menu item before disabling it, so the end of the
        ' method can restore it; the three top menus are not saved and are simply re-enabled
        ' afterwards.
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim A, B As Boolean
        Dim C As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False
        A = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False
        Dim D As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False
        B = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False
        FileToolStripMenuItem.Enabled = False
        ToolsToolStripMenuItem.Enabled = False
        HelpToolStripMenuItem.Enabled = False
        Dim MBFunctionReturnResult As Byte
        Dim RetTry As Integer = 0
        Dim i, j As Integer

        Try
            ' When not connected, only the data-status label changes and the progress bar is never
            ' started.
            If ConnectStatus = True Then
                Dim Tmp As Short
                Dim SectorNoCnt As Integer = 0
                Dim SectorNo As Integer = 0

                SetPrgrssBrVal(True, 64, 32, 17, 1)
                ' SectorNo only advances after a confirmed write, so a failed sector is rebuilt
                ' and sent again on the next pass; apart from finishing all eight sectors, the
                ' loop ends only through Exit Do.
                Do While SectorNo < 8

                    For i = 0 To 2048 - 1
                        ' Example: SectorNo 3 and i 0 give Tmp 6144; the largest index, 7 * 2048 +
                        ' 2047 = 16383, still fits in a Short.
                        Tmp = i + 2048 * SectorNo
                        MBWrRegBuf(i) = LngWriteBufTmp(Tmp)

                    Next i

                    ' Lets the form repaint and handle input between sectors, since the whole
                    ' transfer runs on the UI thread.
                    Application.DoEvents()
                    SetMBVars(3072, 64, 32)
                    TlStrp_ReadState.Text = languageDict("Processing") & "..."
                    ' Result codes: 0 shows a message and stops, 1 goes on to the sector command,
                    ' 2, 3 and 255 show an error and stop, and any other value counts as one
                    ' retry.
                    MBFunctionReturnResult = Glb_WriteMultiRegister()

                    If MBFunctionReturnResult >= 0 Then
                        Select Case MBFunctionReturnResult

                            Case 0
                                MessageBox.Show(languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit Do

                            Case 1
                                ' The value sent for a sector is 4 + SectorNo, so sector 0 sends 4
                                ' and sector 7 sends 11; CheckIAP_Status is asked about the same
                                ' number.
                                MBRegisterDataVar = 4 + SectorNo
                                SetMBVars(8198, 1, 1)
                                If Glb_WriteSingleRegister() = 1 Then

                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg3") & " : " & SectorNo.ToString
                                    ' Gives the device 400 ms before its status is read; GUI_Wait
                                    ' keeps the window responsive while it waits.
                                    GUI_Wait(400)

                                    ' True here means the read succeeded and this sector's bit is
                                    ' clear, which is taken as the sector being done.
                                    If CheckIAP_Status(SectorNo + 4) = True Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg4") & " :  " & SectorNo.ToString
                                        SectorNo = SectorNo + 1
                                        ' Reaching 8 also ends the Do While at its next test.
                                        If SectorNo = 8 Then
                                            TlStrp_ReadState.Text = languageDict("LngWrToDevOK")
                                        End If
                                    Else
                                        ' RetTry is never reset between sectors, so the limit
                                        ' covers the whole transfer. The loop gives up on the 6th
                                        ' failed write or check.
                                        RetTry = RetTry + 1
                                        If RetTry > 5 Then
                                            TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & RetTry.ToString & " " & languageDict("LngEditorMsg6")
                                            Exit Do
                                        End If
                                    End If
                                Else
                                    ' A failed single-register write counts against the same
                                    ' RetTry limit as a failed status check.
                                    RetTry = RetTry + 1
                                    If RetTry > 5 Then
                                        TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & RetTry.ToString & " " & languageDict("LngEditorMsg6")
                                        Exit Do
                                    End If
                                End If

                            Case 2
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg7")
                                ' MBErrCode is indexed with MBHandFunction.MBFuncErrCode to add
                                ' the text for the stored error code to the message.
                                MessageBox.Show(languageDict("LngEditorMsg7") & " : " & MBErrCode(MBHandFunction.MBFuncErrCode), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit Do
                            Case 3
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg8")
                                MessageBox.Show(languageDict("LngEditorMsg8"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit Do
                            Case 255
                                TlStrp_ReadState.Text = languageDict("LngEditorMsg9")
                                MessageBox.Show(languageDict("LngEditorMsg9"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit Do
                            Case Else
                                ' Unlisted codes retry the same sector without showing a message
                                ' until the limit is passed.
                                RetTry = RetTry + 1
                                If RetTry > 5 Then
                                    TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & RetTry.ToString & " " & languageDict("LngEditorMsg6")
                                    Exit Do
                                End If
                        End Select

                    End If

                Loop
                ' Stops the progress bar here and again in the Catch, so it is reset on both the
                ' normal and the failing path.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If
        Catch ex As Exception
            ' Exceptions are shown only when EXCEPTION_MSG_PERMISSION is set; either way execution
            ' falls through to the restore code below, because the Catch does not rethrow.
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("WriteLngToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, 64, 32, 1, 0)

        End Try
        FileToolStripMenuItem.Enabled = True
        ToolsToolStripMenuItem.Enabled = True
        HelpToolStripMenuItem.Enabled = True

        ' Buttons go back to their saved states rather than to enabled, so a button that was
        ' disabled before the call stays disabled.
        Btn_WrToDev.Enabled = C
        Btn_RdFrmDev.Enabled = A
        Btn_WrToFile.Enabled = D
        Btn_RdFrmFile.Enabled = B
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Waits about ms milliseconds while pumping window messages: each step sleeps 1 ms and calls
    ''' DoEvents, so the total is at least ms and can be longer. Zero or a negative ms returns at
    ''' once.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        For i As Integer = 0 To ms - 1 Step 1
            Threading.Thread.Sleep(1)
            Application.DoEvents()
        Next
    End Sub
    ''' <summary>
    ''' Returns True only when the holding-register read succeeds and bit (Sector And 15) of the
    ''' first word read is clear; a set bit or a failed read returns False. Example: Sector 6 tests
    ''' mask 64, so a word of &amp;H40 gives False and 0 gives True.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim BitOne As UShort = 1
        SetMBVars(&H2935, 1, 1)
        If Glb_ReadHoldingRegister() = 1 Then
            ' The mask And the word is a number that VB treats as True when nonzero; Sector And 15
            ' keeps the shift within the 16 bits of a UShort.
            If (BitOne << (Sector And 15)) And MBRdRegBuf(0) Then
                Return False
            Else
                Return True
            End If
        End If

        Return False

    End Function
#Region "D650_Functions"


    ''' <summary>
    ''' Fills the sender-type, alarm-type, alarm-handling and open-alarm combos from their string
    ''' arrays and selects the first entry of each. An empty array makes SelectedIndex = 0 throw,
    ''' which leaves the remaining combos unfilled and sends the error to the Catch.
    ''' </summary>
    Private Sub DataBndAnIN(ByVal cntrl As DK_MultiControls.DK_SenderD650)

        Try

            cntrl.CmbBx_SndTyp_Snd.Items.AddRange(SenderNameStrD650)
            cntrl.CmbBx_SndTyp_Snd.SelectedIndex = 0

            cntrl.CmbBx_AlrmTyp_Snd.Items.AddRange(SndCnfgStrD650(2))
            cntrl.CmbBx_AlrmTyp_Snd.SelectedIndex = 0

            cntrl.CmbBx_AlrmHndl_Snd.Items.AddRange(SndCnfgStrD650(3))
            cntrl.CmbBx_AlrmHndl_Snd.SelectedIndex = 0

            cntrl.CmbBx_OpnAlrm_Snd.Items.AddRange(SndCnfgStrD650(4))
            cntrl.CmbBx_OpnAlrm_Snd.SelectedIndex = 0

        Catch ex As Exception

            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("DataBndAnIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

#Region "Sender Config d650"
    ''' <summary>
    ''' Index 0 turns off the alarm, string and alarm-level groups, the name box, the graph button
    ''' and the input-type list. Any other index turns them on, refills the input-type list, records
    ''' unit type 1 for the page and refreshes the unit labels.
    ''' </summary>
    Private Sub DK_SenderD650_CmbBx_Snd_SndTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The combo sits two container levels below the sender control; sender is a late-bound
        ' Object, so Parent is resolved at run time.
        Dim tmpDK_SndD650 As DK_MultiControls.DK_SenderD650 = sender.parent.parent
        Dim DK_SndD650Name As String = (CType(tmpDK_SndD650, Control).Name)
        ' The page index is the control name's two-digit suffix minus one, e.g. a name ending in
        ' "07" gives 6; a name without two trailing digits throws here, and this handler has no
        ' Try.
        Dim SndPgIxTmp As Integer = CInt(DK_SndD650Name.Substring(DK_SndD650Name.Length - 2, 2)) - 1
        Select Case CType(tmpDK_SndD650.CmbBx_SndTyp_Snd.SelectedIndex, Integer)

            Case 0
                tmpDK_SndD650.GrpBx_Alrm_Snd.Enabled = False
                tmpDK_SndD650.GrpBx_Str_Snd.Enabled = False
                tmpDK_SndD650.GrpBx_AlrmLvl_Snd.Enabled = False
                tmpDK_SndD650.MskdTxtBx_SndName_Snd.Enabled = False
                tmpDK_SndD650.Btn_GrphEdit_Snd.Enabled = False
                tmpDK_SndD650.CmbBx_InpTyp_Snd.Enabled = False
                tmpDK_SndD650.CmbBx_InpTyp_Snd.Items.Clear()

            Case Else
                tmpDK_SndD650.GrpBx_Alrm_Snd.Enabled = True
                tmpDK_SndD650.GrpBx_Str_Snd.Enabled = True
                tmpDK_SndD650.GrpBx_AlrmLvl_Snd.Enabled = True
                tmpDK_SndD650.MskdTxtBx_SndName_Snd.Enabled = True
                tmpDK_SndD650.Btn_GrphEdit_Snd.Enabled = True
                tmpDK_SndD650.CmbBx_InpTyp_Snd.Enabled = True

                tmpDK_SndD650.CmbBx_InpTyp_Snd.Items.Clear()
                tmpDK_SndD650.CmbBx_InpTyp_Snd.Items.AddRange(SndTempTypeStrXML.ToArray)
                tmpDK_SndD650.CmbBx_InpTyp_Snd.SelectedIndex = 0
                ' Every non-zero sender type records unit type 1, which SetUnitLblStr and
                ' CnvrtUnitToUnitStr show as °C and °F.
                objSenderChart_Glb.SndTypIx(SndPgIxTmp) = 1
                Rfrsh_Snd_ValLbl(tmpDK_SndD650)

        End Select

    End Sub
    ''' <summary>
    ''' Redraws the two unit captions and the four converted threshold labels from the page's
    ''' SndTypIx and the current numeric values; e.g. with type 1 and a low alarm of 20, the label
    ''' shows "68.0".
    ''' </summary>
    Private Sub Rfrsh_Snd_ValLbl(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        Dim CntrlName As String = (CType(cntrl, Control).Name)
        Dim SndPgIxTmp As Integer = CInt(CntrlName.Substring(CntrlName.Length - 2, 2)) - 1
        Dim SndTypIxTmp As Integer = objSenderChart_Glb.SndTypIx(SndPgIxTmp)
        cntrl.Lbl_AlrmUnit1_Snd.Text = SetUnitLblStr(SndTypIxTmp)(0)
        cntrl.Lbl_AlrmUnit2_Snd.Text = SetUnitLblStr(SndTypIxTmp)(1)
        cntrl.Lbl_Val_LowAlrm_Snd.Text = CnvrtUnitToUnitStr(cntrl.NumUpDwn_LowAlrm_Snd.Value, SndTypIxTmp)
        cntrl.Lbl_Val_LowWarn_Snd.Text = CnvrtUnitToUnitStr(cntrl.NumUpDwn_LowWarn_Snd.Value, SndTypIxTmp)
        cntrl.Lbl_Val_HighWarn_Snd.Text = CnvrtUnitToUnitStr(cntrl.NumUpDwn_HighWarn_Snd.Value, SndTypIxTmp)
        cntrl.Lbl_Val_HighAlrm_Snd.Text = CnvrtUnitToUnitStr(cntrl.NumUpDwn_HighAlrm_Snd.Value, SndTypIxTmp)
    End Sub

    ''' <summary>
    ''' Always returns a two-element array, including from the Catch, so callers can read (0) and
    ''' (1) without a length check.
    ''' </summary>
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()
        Try
            Dim tmp(1) As String
            Select Case TypIx
                Case 0
                    tmp(0) = "Bar"
                    tmp(1) = "Psi"
                Case 1
                    tmp(0) = "°C"
                    tmp(1) = "°F"
                Case 2
                    tmp(0) = "%"
                    tmp(1) = " "
                Case Else
                    tmp(0) = "---"
                    tmp(1) = "---"
            End Select
            Return tmp
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox(" SetUnitLblStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return New String() {"???", "???"}
        End Try
    End Function
    ''' <summary>
    ''' Turns a threshold into text in the second unit with one decimal. Type 0 gives psi (2.0 bar
    ''' becomes "29.0"), type 1 gives °F (25 becomes "77.0"), type 2 gives dashes, and any other
    ''' index gives an empty string. The decimal separator follows the current culture.
    ''' </summary>
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Integer) As String

        Try
            Dim TmpStr As String = ""
            Select Case TypIx
                Case 0
                    TmpStr = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1
                    TmpStr = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2
                    TmpStr = "---"
            End Select
            Return TmpStr
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox(" CnvrtUnitToUnitStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return "???"
        End Try
    End Function
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        Try
            ' Example: 1 bar gives 14.503795 psi.
            Dim Psi As Double = Val * 14.503795
            Return Psi
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("CnvrtBarToPsi() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0.0
        End Try
    End Function
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        Try
            ' Example: 0 gives 32 and 100 gives 212.
            Dim Fhr As Double = (Val * 1.8) + 32.0
            Return Fhr
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("CnvrtCntToFhr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0.0
        End Try
    End Function

    ''' <summary>
    ''' Loads the table for the chosen input type into SndTable for this page unless the item is
    ''' "---", then recomputes the limits from SndTable either way. With nothing selected,
    ''' SelectedItem is Nothing and ToString throws into the Catch before any limit changes.
    ''' </summary>
    Private Sub DK_SenderD650_CmbBx_Snd_InpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim tmpDK_SndD650 As DK_MultiControls.DK_SenderD650 = sender.parent.parent
            Dim DK_SndD650Name As String = (CType(tmpDK_SndD650, Control).Name)
            Dim SndPgIxTmp As Integer = CInt(DK_SndD650Name.Substring(DK_SndD650Name.Length - 2, 2)) - 1
            Dim Low As Boolean
            Low = (tmpDK_SndD650.CmbBx_InpTyp_Snd.SelectedItem.ToString = "---")
            If Not Low Then FindIndexSetSenderTable(tmpDK_SndD650.CmbBx_InpTyp_Snd.SelectedItem.ToString, SndPgIxTmp)
            SetMaxValSndCntrl(SndPgIxTmp, tmpDK_SndD650)
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("DK_SenderD650_CmbBx_Snd_InpTyp_SelectedIndexChanged() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Trackbars use raw table units and numeric boxes use tenths of them, and the four limits are
    ''' staggered by one step to leave room for LowAlrm &lt; LowWarn &lt; HighWarn &lt; HighAlrm.
    ''' Example: a table whose largest value is 200 with no negative values gives trackbar HighAlrm
    ''' 3..220 and LowAlrm 0..217, and numeric HighAlrm 0.3..22.0 and LowAlrm 0.0..21.7.
    ''' </summary>
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer, ByVal cntrl As DK_MultiControls.DK_SenderD650)
        Try
            Dim TrckBr_Min As Integer = 0
            Dim TrckBr_Max As Integer = 0
            Dim NumUpDwn_Min As Decimal = 0.0
            Dim NumUpDwn_Max As Decimal = 0.0
            TrckBr_Min = MinValFnc(SndTable, SndIx)
            ' MinValFnc must run and store SndMinValBuf first, because MaxValFnc reads
            ' SndMinValBuf for the same page to set its floor.
            SndMinValBuf(SndIx) = TrckBr_Min
            NumUpDwn_Min = CDec(TrckBr_Min / 10)
            TrckBr_Max = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = TrckBr_Max
            NumUpDwn_Max = CDec(TrckBr_Max / 10)
            ' These staggered limits let the value-changed handler push a neighbour by 0.1 to 0.3
            ' while staying in range.
            cntrl.NumUpDwn_HighAlrm_Snd.Maximum = NumUpDwn_Max
            cntrl.NumUpDwn_HighWarn_Snd.Maximum = NumUpDwn_Max - 0.1
            cntrl.NumUpDwn_LowWarn_Snd.Maximum = NumUpDwn_Max - 0.2
            cntrl.NumUpDwn_LowAlrm_Snd.Maximum = NumUpDwn_Max - 0.3
            cntrl.TrckBr_HighAlrm_Snd.Maximum = TrckBr_Max
            cntrl.TrckBr_HighWarn_Snd.Maximum = TrckBr_Max - 1
            cntrl.TrckBr_LowWarn_Snd.Maximum = TrckBr_Max - 2
            cntrl.TrckBr_LowAlrm_Snd.Maximum = TrckBr_Max - 3
            cntrl.NumUpDwn_HighAlrm_Snd.Minimum = NumUpDwn_Min + 0.3
            cntrl.NumUpDwn_HighWarn_Snd.Minimum = NumUpDwn_Min + 0.2
            cntrl.NumUpDwn_LowWarn_Snd.Minimum = NumUpDwn_Min + 0.1
            cntrl.NumUpDwn_LowAlrm_Snd.Minimum = NumUpDwn_Min
            cntrl.TrckBr_HighAlrm_Snd.Minimum = TrckBr_Min + 3
            cntrl.TrckBr_HighWarn_Snd.Minimum = TrckBr_Min + 2
            cntrl.TrckBr_LowWarn_Snd.Minimum = TrckBr_Min + 1
            cntrl.TrckBr_LowAlrm_Snd.Minimum = TrckBr_Min
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Scans the value column (index 1) of rows 0 to 15 for the page, starting from 0, so the
    ''' result is never positive. A table with no negative values gives 0; otherwise the minimum is
    ''' widened by 10 percent. Example: -50 gives -55, and -15 gives -16.5, which the conversion to
    ''' Short rounds to -16 (ties go to even).
    ''' </summary>
    Private Function MinValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
        Try
            Dim TmpMinVal As Short = 0
            Dim CntVal As Integer = 0
            For CntVal = 0 To 15
                If CInt(ValBuf(SndIx, CntVal, 1)) < CInt(TmpMinVal) Then
                    TmpMinVal = ValBuf(SndIx, CntVal, 1)
                End If
            Next
            If CInt(TmpMinVal) >= 0 Then
                TmpMinVal = 0
            Else
                ' Minimums below -29789 scale past the Short range; the overflow is caught and 0
                ' is returned.
                TmpMinVal = 110 * TmpMinVal / 100
            End If
            Return TmpMinVal

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox(" MinValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Scans the same column, starting from 0, so the result is never negative. It then raises the
    ''' result to at least three above the page's stored minimum, or to 3 when that minimum is not
    ''' negative, before widening by 10 percent. Example: an all-zero column with minimum 0 becomes
    ''' 3, then 3.3, stored as 3.
    ''' </summary>
    Private Function MaxValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
        Try

            Dim TmpMaxVal As Short = 0
            Dim CntVal As Integer = 0
            For CntVal = 0 To 15
                If CInt(ValBuf(SndIx, CntVal, 1)) > CInt(TmpMaxVal) Then
                    TmpMaxVal = ValBuf(SndIx, CntVal, 1)
                End If
            Next
            If SndMinValBuf(SndIx) < 0 Then
                If CInt(TmpMaxVal) < CInt(SndMinValBuf(SndIx) + 3) Then
                    TmpMaxVal = SndMinValBuf(SndIx) + 3
                End If
            Else
                If CInt(TmpMaxVal) < 3 Then
                    TmpMaxVal = 3
                End If
            End If
            ' Maximums above 29788 leave the Short range when widened; the Catch then returns 3.
            TmpMaxVal = 110 * TmpMaxVal / 100
            Return TmpMaxVal
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox(" MaxValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 3
        End Try
    End Function
    ''' <summary>
    ''' Looks for SndInpTypeStr among the names in allSenderDict and scans every entry, so a
    ''' repeated name ends with the last match. It copies that key's pairs into consecutive SndTable
    ''' rows for the page, with the pair key in column 0 and the pair value in column 1. An unknown
    ''' name leaves SndTable unchanged. A key missing from listOfSenderValuesDict, or more pairs
    ''' than the table has rows, throws into the Catch.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)
        Try
            Dim FndFlg As Integer = -1
            For Each kvp As KeyValuePair(Of Integer, String) In allSenderDict
                If kvp.Value = SndInpTypeStr Then
                    FndFlg = kvp.Key
                End If
            Next
            If Not (FndFlg = -1) Then
                Dim i As Integer = 0
                For Each kvp As KeyValuePair(Of Integer, Integer) In listOfSenderValuesDict.Item(FndFlg)
                    SndTable(SndPgIxTmp, i, 0) = kvp.Key
                    SndTable(SndPgIxTmp, i, 1) = kvp.Value
                    i += 1
                Next
            End If
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("MainFrmm/FindIndexSetSenderTable()-->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the four thresholds strictly ordered in 0.1 steps: when one box passes a neighbour,
    ''' the neighbour is moved just past it. Each moved box raises this handler again, so the change
    ''' cascades outward. Example: with LowWarn 4.5 and HighWarn 6.0, setting LowAlrm to 5.0 moves
    ''' LowWarn to 5.1, which is still below 6.0, so the cascade stops.
    ''' </summary>
    Private Sub DK_SenderD650_NumUpDwn_Snd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tmpDK_SndD650 As DK_MultiControls.DK_SenderD650 = sender.parent.parent
        Dim DK_SndD650Name As String = (CType(tmpDK_SndD650, Control).Name)
        Dim SndPgIxTmp As Integer = CInt(DK_SndD650Name.Substring(DK_SndD650Name.Length - 2, 2)) - 1
        Dim tmpNumUpDwn As NumericUpDown = sender
        Dim Sender_Val As Double = tmpNumUpDwn.Value
        Select Case tmpNumUpDwn.Name

            Case "NumUpDwn_LowAlrm_Snd"
                tmpDK_SndD650.Lbl_Val_LowAlrm_Snd.Text = CnvrtUnitToUnitStr(Sender_Val, objSenderChart_Glb.SndTypIx(SndPgIxTmp))
                ' Setting TrackBar.Value does not raise Scroll, so the trackbar handler is not
                ' re-entered; e.g. 12.3 becomes 123.
                tmpDK_SndD650.TrckBr_LowAlrm_Snd.Value = CInt(Sender_Val * 10)
                If Sender_Val >= tmpDK_SndD650.NumUpDwn_LowWarn_Snd.Value Then
                    tmpDK_SndD650.NumUpDwn_LowWarn_Snd.Value = CDec(Sender_Val + 0.1)
                End If
                If Sender_Val >= tmpDK_SndD650.NumUpDwn_HighWarn_Snd.Value Then
                    tmpDK_SndD650.NumUpDwn_HighWarn_Snd.Value = CDec(Sender_Val + 0.2)
                End If
                If Sender_Val >= tmpDK_SndD650.NumUpDwn_HighAlrm_Snd.Value Then
                    tmpDK_SndD650.NumUpDwn_HighAlrm_Snd.Value = CDec(Sender_Val + 0.3)
                End If

            Case "NumUpDwn_LowWarn_Snd"
                tmpDK_SndD650.Lbl_Val_LowWarn_Snd.Text = CnvrtUnitToUnitStr(Sender_Val, objSenderChart_Glb.SndTypIx(SndPgIxTmp))
                tmpDK_SndD650.TrckBr_LowWarn_Snd.Value = CInt(Sender_Val * 10)
                If Sender_Val >= tmpDK_SndD650.NumUpDwn_HighWarn_Snd.Value Then
                    tmpDK_SndD650.NumUpDwn_HighWarn_Snd.Value = CDec(Sender_Val + 0.1)
                End If
                If Sender_Val >= tmpDK_SndD650.NumUpDwn_HighAlrm_Snd.Value Then
                    tmpDK_SndD650.NumUpDwn_HighAlrm_Snd.Value = CDec(Sender_Val + 0.2)
                End If
                If Sender_Val <= tmpDK_SndD650.NumUpDwn_LowAlrm_Snd.Value Then
                    ' Moves downward use the same steps and stay inside the staggered minimums
                    ' from SetMaxValSndCntrl.
                    tmpDK_SndD650.NumUpDwn_LowAlrm_Snd.Value = CDec(Sender_Val - 0.1)
                End If


            Case "NumUpDwn_HighWarn_Snd"
                tmpDK_SndD650.Lbl_Val_HighWarn_Snd.Text = CnvrtUnitToUnitStr(Sender_Val, objSenderChart_Glb.SndTypIx(SndPgIxTmp))
                tmpDK_SndD650.TrckBr_HighWarn_Snd.Value = CInt(Sender_Val * 10)
                If Sender_Val >= tmpDK_SndD650.NumUpDwn_HighAlrm_Snd.Value Then
                    tmpDK_SndD650.NumUpDwn_HighAlrm_Snd.Value = CDec(Sender_Val + 0.1)
                End If
                If Sender_Val <= tmpDK_SndD650.NumUpDwn_LowWarn_Snd.Value Then
                    tmpDK_SndD650.NumUpDwn_LowWarn_Snd.Value = CDec(Sender_Val - 0.1)
                End If
                If Sender_Val <= tmpDK_SndD650.NumUpDwn_LowAlrm_Snd.Value Then
                    tmpDK_SndD650.NumUpDwn_LowAlrm_Snd.Value = CDec(Sender_Val - 0.2)
                End If

            Case "NumUpDwn_HighAlrm_Snd"
                tmpDK_SndD650.Lbl_Val_HighAlrm_Snd.Text = CnvrtUnitToUnitStr(Sender_Val, objSenderChart_Glb.SndTypIx(SndPgIxTmp))
                tmpDK_SndD650.TrckBr_HighAlrm_Snd.Value = CInt(Sender_Val * 10)
                If Sender_Val <= tmpDK_SndD650.NumUpDwn_HighWarn_Snd.Value Then
                    tmpDK_SndD650.NumUpDwn_HighWarn_Snd.Value = CDec(Sender_Val - 0.1)
                End If
                If Sender_Val <= tmpDK_SndD650.NumUpDwn_LowWarn_Snd.Value Then
                    tmpDK_SndD650.NumUpDwn_LowWarn_Snd.Value = CDec(Sender_Val - 0.2)
                End If
                If Sender_Val <= tmpDK_SndD650.NumUpDwn_LowAlrm_Snd.Value Then
                    tmpDK_SndD650.NumUpDwn_LowAlrm_Snd.Value = CDec(Sender_Val - 0.3)
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Copies a dragged trackbar's position into the matching numeric box as tenths, e.g. 123
    ''' becomes 12.3. When that changes the box, its ValueChanged handler applies the ordering rules
    ''' and writes the trackbar value back.
    ''' </summary>
    Private Sub DK_SenderD650_TrckBr_Snd_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tmpDK_SndD650 As DK_MultiControls.DK_SenderD650 = sender.parent.parent
        Dim DK_SndD650Name As String = (CType(tmpDK_SndD650, Control).Name)
        Dim SndPgIxTmp As Integer = CInt(DK_SndD650Name.Substring(DK_SndD650Name.Length - 2, 2)) - 1
        Dim sndr As TrackBar = sender
        Dim TrckBr_Val As Double = sndr.Value
        Select Case sndr.Name
            Case "TrckBr_LowAlrm_Snd"
                tmpDK_SndD650.NumUpDwn_LowAlrm_Snd.Value = CDec(TrckBr_Val / 10)
            Case "TrckBr_LowWarn_Snd"
                tmpDK_SndD650.NumUpDwn_LowWarn_Snd.Value = CDec(TrckBr_Val / 10)
            Case "TrckBr_HighWarn_Snd"
                tmpDK_SndD650.NumUpDwn_HighWarn_Snd.Value = CDec(TrckBr_Val / 10)
            Case "TrckBr_HighAlrm_Snd"
                tmpDK_SndD650.NumUpDwn_HighAlrm_Snd.Value = CDec(TrckBr_Val / 10)
        End Select
    End Sub

#End Region 'Sender Config d650

#End Region 'D650_Functions


End Class
End Namespace
