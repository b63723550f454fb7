' Sends a language buffer to the connected device page by page and drives the panels of
' DK_SenderD650 controls: it fills their combo boxes, swaps input-type lists, derives limits for
' four threshold up-downs and trackbars from a per-panel lookup table, and keeps the thresholds in
' order. Every sender handler finds its panel index from the last two characters of the control's
' name minus one; that index selects the panel's rows in SndTable, SndMinValBuf, SndMaxValBuf and
' objSenderChart_Glb.SndTypIx. FindIndexSetSenderTable must fill SndTable before SetMaxValSndCntrl
' reads it. Up-downs hold display values with one decimal, and trackbars hold ten times those
' values as integers.
Option Explicit On
Namespace D9001D
Partial Public Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form

#Region "  Write label file to device "

    ''' <summary>
    ''' Copies LngWriteBufTmp to the device in 8 pages of 2048 entries. Each page is block-written,
    ''' then committed by writing 4 plus the page number to register &amp;H2006, then confirmed by a
    ''' status bit. A page only counts as done when that bit reads clear.
    ''' </summary>
    Private Sub WriteLngToDevice()
        Dim n As Integer, iTmpErr As Byte
        Dim ByteBuf() As Byte
        Dim TrueFalseSave As Boolean

        Dim iRetryEvent As Integer     'Retrycounter if the IAP fails
        Dim ErrMsg As String
        Dim ii As Integer
        Dim iTmp As Integer
        Dim ErrCnt As Integer
        Dim EnabledFrmDev As Boolean
        Dim EnabledToDev As Boolean
        Dim EnabledFrmFile As Boolean
        Dim EnabledToFile As Boolean

        'Disable connect to device during write
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        ' Each button's Enabled state is saved before it is disabled, so the end of the method
        ' restores what the user had instead of enabling everything; the three menus, by contrast,
        ' are set back to True unconditionally.
        EnabledToDev = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        EnabledFrmDev = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        EnabledToFile = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        EnabledFrmFile = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        FileToolStripMenuItem.Enabled = False       'Disable use of pulldown meny
        ToolsToolStripMenuItem.Enabled = False
        HelpToolStripMenuItem.Enabled = False       'Don't forget to enable again on Exit


        iRetryEvent = 0
        Try
            If ConnectStatus Then
                ii = 0
                iTmp = 0
                SetPrgrssBrVal(True, 64, 32, 17, 1)
                ' iTmp is the page number 0 to 7 and only advances when a page's status check
                ' passes, so a failed page is written again from the same slice on the next pass;
                ' the loop otherwise ends only through Exit Do.
                Do While iTmp < 8
                    For n = 0 To 2048 - 1
                        ' Slice offset for the current page, e.g. page 3, n = 5 gives 5 + 6144 =
                        ' 6149; the highest value, 2047 + 14336 = 16383, still fits in a Short.
                        Dim pos As Short = n + 2048 * iTmp
                        MBWrRegBuf(n) = LngWriteBufTmp(pos)
                    Next
                    ' Pumps pending UI messages between pages so the window keeps repainting
                    ' during the transfer.
                    Application.DoEvents()
                    ' The block start address &HC00 is the same for every page; the only per-page
                    ' value sent to the device is the one written to &H2006 below.
                    SetMBVars(&HC00S, 64, 32)
                    Me.TlStrp_ReadState.Text = languageDict("Processing") & "..."
                    iTmpErr = Glb_WriteMultiRegister()
                    If iTmpErr >= 0 Then
                        ' Only result 1 leads on to committing the page. Results 0, 2, 3 and 255
                        ' show a message and abandon the remaining pages, and any other value
                        ' counts as one failed try.
                        Select Case iTmpErr
                            Case 0 ' No response from modbus
                                MessageBox.Show(languageDict("LngEditorMsg2"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit Do
                            Case 1 'Errorcode Below 32 or above 256
                                'Errorcode above 32
                                MBRegisterDataVar = 4 + iTmp
                                ' Sends MBRegisterDataVar (page 0 gives 4, page 7 gives 11) as a
                                ' single register at &H2006; CheckIAP_Status is then asked about
                                ' the same number, so page n is confirmed by status bit n + 4.
                                SetMBVars((&H2006S), 1, 1)
                                If Glb_WriteSingleRegister() = 1 Then
                                    Me.TlStrp_ReadState.Text = languageDict("LngEditorMsg3") & " : " & iTmp.ToString                                                                     'Preapre device for writting new page
                                    ' Gives the device about MaxEventNum milliseconds before its
                                    ' status is read, while still processing UI events.
                                    GUI_Wait(MaxEventNum)
                                    If CheckIAP_Status(iTmp + 4) Then
                                        Me.TlStrp_ReadState.Text = languageDict("LngEditorMsg4") & " :  " & iTmp.ToString
                                        iTmp += 1
                                        If iTmp = 8 Then Me.TlStrp_ReadState.Text = languageDict("LngWrToDevOK")        'Writting Finished
                                    Else
                                        ' ii counts failed writes and status checks over the whole write and
                                        ' is never reset when a page succeeds, so the sixth
                                        ' failure on any page stops all remaining pages.
                                        ii += 1
                                        If ii > 5 Then
                                            Me.TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & ii.ToString & " " & languageDict("LngEditorMsg6")
                                            Exit Do
                                        End If
                                    End If
                                Else
                                    ' A failed single-register write is charged to the same ii
                                    ' counter as a failed status check.
                                    ii += 1
                                    If ii > 5 Then
                                        Me.TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & ii.ToString & " " & languageDict("LngEditorMsg6")
                                        Exit Do
                                    End If
                                End If
                            Case 2 ' Modbus function error
                                Me.TlStrp_ReadState.Text = languageDict("LngEditorMsg7")
                                ' The message includes the text that MBErrCode gives for the
                                ' function error code.
                                MessageBox.Show(languageDict("LngEditorMsg7") & " : " & MBErrCode(MBHandFunction.MBFuncErrCode), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit Do
                            Case 3 ' No valid serial port
                                Me.TlStrp_ReadState.Text = languageDict("LngEditorMsg8")
                                MessageBox.Show(languageDict("LngEditorMsg8"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit Do
                            Case 255   'Readregisters
                                Me.TlStrp_ReadState.Text = languageDict("LngEditorMsg9")
                                MessageBox.Show(languageDict("LngEditorMsg9"), "Rainbow Plus", MessageBoxButtons.OK)
                                Exit Do
                            Case Else
                                ii += 1
                                If ii > 5 Then
                                    Me.TlStrp_ReadState.Text = languageDict("LngEditorMsg5") & " " & ii.ToString & " " & languageDict("LngEditorMsg6")
                                    Exit Do
                                End If
                        End Select
                    End If
                Loop

                ' Reached after success and after any Exit Do, so the progress bar is reset in
                ' every non-exception path.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
            Else
                ' With no connection nothing is sent and only the status label changes.
                Me.TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If
        Catch ex As Exception
            MsgBox("WriteLngToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Exceptions end here: the message is shown and the progress bar is reset.
            SetPrgrssBrVal(False, 64, 32, 1, 0)
        End Try

        'Enable used of pulldown meny
        FileToolStripMenuItem.Enabled = True
        ToolsToolStripMenuItem.Enabled = True
        HelpToolStripMenuItem.Enabled = True

        'Restore Before After status
        Btn_WrToDev.Enabled = EnabledToDev
        Btn_RdFrmDev.Enabled = EnabledFrmDev
        Btn_WrToFile.Enabled = EnabledToFile
        Btn_RdFrmFile.Enabled = EnabledFrmFile

        'Enable use of connect
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Waits at least ms milliseconds in 1 ms sleeps while processing UI events; zero or negative
    ''' ms returns at once. Other event handlers can run during the wait, which is why
    ''' WriteLngToDevice disables its buttons and menus first.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        For i As Integer = 0 To ms - 1
            System.Threading.Thread.Sleep(1)
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Reads the single holding register at 10613 and tests bit (Sector And 15). It returns True
    ''' only if the read succeeds and that bit is 0. For example, Sector 5 tests mask &amp;H20, so a
    ''' register value of &amp;H20 gives False and &amp;H10 gives True. Sector 20 wraps to bit 4,
    ''' and a failed read gives False, which the caller counts as a failed try.
    ''' </summary>
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim iBit As UInt16 = 1US, iValue As UInt16
        SetMBVars(10613US, 1, 1)                                  'MBStartAdd, MBNrOfRegisters, 
        If Glb_ReadHoldingRegister() = 1 Then
            iValue = MBRdRegBuf(0)
            ' With a nonzero masked result taken as True, a set bit means the page is not yet
            ' confirmed.
            If (iBit << (Sector And 15)) And iValue Then Return False Else Return True
        End If
        Return False
    End Function
#End Region

#Region " Declaration and data binding of the cntrl inside the Container. "

    ''' <summary>
    ''' Appends the sender-name list and entries 2, 3 and 4 of SndCnfgStrD650 to the four combo
    ''' boxes and selects each first item. Items are added without clearing, so a second call on the
    ''' same control lists every entry twice.
    ''' </summary>
    Private Sub DataBndAnIN(ByVal cntrl As DK_MultiControls.DK_SenderD650)

        Dim iTmpErr As Byte
        Dim ByteBuf() As Byte
        Dim BytCntrIx As Integer
        Dim TrueFalseSave As Boolean
        Dim tmpStrngArry As String()

        Try

            With cntrl
                .CmbBx_SndTyp_Snd.Items.AddRange(SenderNameStrD650)
                .CmbBx_SndTyp_Snd.SelectedIndex = 0

                .CmbBx_AlrmTyp_Snd.Items.AddRange(SndCnfgStrD650(2))
                .CmbBx_AlrmTyp_Snd.SelectedIndex = 0

                .CmbBx_AlrmHndl_Snd.Items.AddRange(SndCnfgStrD650(3))
                .CmbBx_AlrmHndl_Snd.SelectedIndex = 0

                .CmbBx_OpnAlrm_Snd.Items.AddRange(SndCnfgStrD650(4))
                .CmbBx_OpnAlrm_Snd.SelectedIndex = 0
            End With

        Catch ex As Exception
            ' Exceptions are swallowed here; the message box sits behind If False and never shows,
            ' so a failure leaves the later combo boxes unfilled.
            If False Then MsgBox("DataBndAnIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 disables the panel's editing controls and empties the input-type list. Any other
    ''' index enables them, reloads the input types from SndTempTypeStrXML, selects the first one,
    ''' sets the panel's SndTypIx to 1 and refreshes the converted value labels.
    ''' </summary>
    Private Sub DK_SenderD650_CmbBx_Snd_SndTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim sndr As DK_MultiControls.DK_SenderD650
        Dim CntrlNamePnlIxTmp As String
        Dim PnlIxTmp As Integer

        sndr = DirectCast(sender.parent.parent, DK_MultiControls.DK_SenderD650)

        'Find correct panel index for Control
        CntrlNamePnlIxTmp = CType(sndr.Name, String)
        ' A name ending in "03" gives panel index 2. A name whose last two characters are not
        ' digits makes CType throw, and this handler has no Try.
        PnlIxTmp = CType(CntrlNamePnlIxTmp.Substring(CntrlNamePnlIxTmp.Length - 2, 2), Integer) - 1

        Select Case sndr.CmbBx_SndTyp_Snd.SelectedIndex
            Case 0  'When none is selected 
                sndr.GrpBx_Alrm_Snd.Enabled = False
                sndr.GrpBx_Str_Snd.Enabled = False
                sndr.GrpBx_AlrmLvl_Snd.Enabled = False
                sndr.MskdTxtBx_SndName_Snd.Enabled = False
                sndr.Btn_GrphEdit_Snd.Enabled = False
                sndr.CmbBx_InpTyp_Snd.Enabled = False
                sndr.CmbBx_InpTyp_Snd.Items.Clear()

            Case Else   'When a sampling input is selected.
                sndr.GrpBx_Alrm_Snd.Enabled = True
                sndr.GrpBx_Str_Snd.Enabled = True
                sndr.GrpBx_AlrmLvl_Snd.Enabled = True
                sndr.MskdTxtBx_SndName_Snd.Enabled = True
                sndr.Btn_GrphEdit_Snd.Enabled = True
                sndr.CmbBx_InpTyp_Snd.Enabled = True
                sndr.CmbBx_InpTyp_Snd.Items.Clear()
                sndr.CmbBx_InpTyp_Snd.Items.AddRange(SndTempTypeStrXML.ToArray)
                sndr.CmbBx_InpTyp_Snd.SelectedIndex = 0
                ' The type index is set to 1 for every non-zero sender type, so the unit labels
                ' switch to °C and °F whatever type was chosen.
                objSenderChart_Glb.SndTypIx(PnlIxTmp) = 1
                Rfrsh_Snd_ValLbl(sndr)
        End Select

    End Sub

    ''' <summary>
    ''' Uses the panel's SndTypIx to set the two unit labels and to convert each of the four up-down
    ''' values into the second unit. For example, type 1 with LowAlrm at 20.0 shows "68.0".
    ''' </summary>
    Private Sub Rfrsh_Snd_ValLbl(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        Dim TypTmpIxStr As String
        Dim PnlIxTmp As Integer
        Dim TypTmpIxInt As Integer

        'Find correct panel index for Control
        TypTmpIxStr = CType(cntrl.Name, String)
        PnlIxTmp = CType(TypTmpIxStr.Substring(TypTmpIxStr.Length - 2, 2), Integer) - 1
        TypTmpIxInt = objSenderChart_Glb.SndTypIx(PnlIxTmp)

        cntrl.Lbl_AlrmUnit1_Snd.Text = SetUnitLblStr(TypTmpIxInt)(0)
        cntrl.Lbl_AlrmUnit2_Snd.Text = SetUnitLblStr(TypTmpIxInt)(1)

        cntrl.Lbl_Val_LowAlrm_Snd.Text = CnvrtUnitToUnitStr(CType(cntrl.NumUpDwn_LowAlrm_Snd.Value, Double), TypTmpIxInt)
        cntrl.Lbl_Val_LowWarn_Snd.Text = CnvrtUnitToUnitStr(CType(cntrl.NumUpDwn_LowWarn_Snd.Value, Double), TypTmpIxInt)
        cntrl.Lbl_Val_HighWarn_Snd.Text = CnvrtUnitToUnitStr(CType(cntrl.NumUpDwn_HighWarn_Snd.Value, Double), TypTmpIxInt)
        cntrl.Lbl_Val_HighAlrm_Snd.Text = CnvrtUnitToUnitStr(CType(cntrl.NumUpDwn_HighAlrm_Snd.Value, Double), TypTmpIxInt)
    End Sub

    ''' <summary>
    ''' Returns a new two-element array of the primary and secondary unit text for a type index.
    ''' Type 2 has a single space as its second unit, and unknown indexes give "---" twice.
    ''' </summary>
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()
        Try
            Dim TmpStrBuf(1) As String
            Select Case TypIx
                Case 0
                    TmpStrBuf(0) = "Bar"
                    TmpStrBuf(1) = "Psi"
                Case 1
                    TmpStrBuf(0) = "°C"
                    TmpStrBuf(1) = "°F"
                Case 2
                    TmpStrBuf(0) = "%"
                    TmpStrBuf(1) = " "
                Case Else
                    TmpStrBuf(0) = "---"
                    TmpStrBuf(1) = "---"
            End Select
            Return TmpStrBuf
        Catch ex As Exception
            If False Then MsgBox(" SetUnitLblStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return New String() {"???", "???"}
        End Try
    End Function

    ''' <summary>
    ''' Converts a primary-unit value to the secondary unit, formatted with one decimal in the
    ''' current culture; for example, type 0 with 2.0 gives "29.0". Type 2 gives "---", and any
    ''' other index returns the empty string set first.
    ''' </summary>
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Integer) As String
        Dim ValStr As String

        Try
            ValStr = ""

            Select Case TypIx
                Case 0
                    ValStr = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1
                    ValStr = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2
                    ValStr = "---"
            End Select
            Return ValStr

        Catch ex As Exception
            If False Then MsgBox(" CnvrtUnitToUnitStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return "???"
        End Try
    End Function

    ''' <summary>
    ''' 1 bar is 14.503795 psi, so 1.5 gives 21.7556925, which is shown as "21.8".
    ''' </summary>
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        Try
            Dim x As Double = Val * 14.503795
            Return x
        Catch ex As Exception
            If False Then MsgBox("CnvrtBarToPsi() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Celsius to Fahrenheit: 100 gives 212, and -40 gives -40.
    ''' </summary>
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        Try
            Dim x As Double = Val * 1.8 + 32
            Return x
        Catch ex As Exception
            If False Then MsgBox("CnvrtCntToFhr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Unless the chosen input type is "---", this loads that type's lookup rows into the panel's
    ''' slice of SndTable and then always recomputes the panel's limits. When no item is selected,
    ''' SelectedItem.ToString throws, the exception is swallowed and the limits stay as they were.
    ''' </summary>
    Private Sub DK_SenderD650_CmbBx_Snd_InpTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cntrlSndr As DK_MultiControls.DK_SenderD650
        Dim CntrlNamePnlIxTmp As String, PnlIxTmp As Integer

        Try
            cntrlSndr = DirectCast(sender.parent.parent, DK_MultiControls.DK_SenderD650)

            'Find correct panel index for Control
            CntrlNamePnlIxTmp = CType(cntrlSndr.Name, String)
            PnlIxTmp = CType(CntrlNamePnlIxTmp.Substring(CntrlNamePnlIxTmp.Length - 2, 2), Integer) - 1

            ' On "---" SndTable keeps whatever rows the panel had before, and the limits below are
            ' computed from those.
            If Not cntrlSndr.CmbBx_InpTyp_Snd.SelectedItem.ToString = "---" Then
                FindIndexSetSenderTable(cntrlSndr.CmbBx_InpTyp_Snd.SelectedItem.ToString, PnlIxTmp)
            End If

            SetMaxValSndCntrl(PnlIxTmp, cntrlSndr)

        Catch ex As Exception
            If False Then MsgBox("DK_SenderD650_CmbBx_Snd_InpTyp_SelectedIndexChanged() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region
#Region "  Set Trackbar & Numericupdown max value function  "

    ''' <summary>
    ''' Table values are tenths: the raw minimum and maximum go to SndMinValBuf, SndMaxValBuf and
    ''' the trackbars, while the up-downs get them divided by 10. Each of the four ranges is shifted
    ''' by one step, so LowAlrm &lt; LowWarn &lt; HighWarn &lt; HighAlrm always has room. For
    ''' example, min -50 and max 330 give up-down maxima 33.0/32.9/32.8/32.7 and minima
    ''' -4.7/-4.8/-4.9/-5.0 from HighAlrm down, and trackbars 330 to 327 and -47 to -50.
    ''' </summary>
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer, ByVal cntrl As DK_MultiControls.DK_SenderD650)

        Try
            Dim sngTmpVal As Decimal = 0.0
            Dim MinValShw As Decimal = 0.0
            Dim intTmpVal As Integer = 0
            Dim MinValSht As Short = MinValFnc(SndTable, SndIx)

            ' Must be stored before MaxValFnc runs, because MaxValFnc reads this panel's
            ' SndMinValBuf entry.
            SndMinValBuf(SndIx) = MinValSht
            intTmpVal = MinValSht
            MinValShw = CType((MinValSht / 10), Decimal)

            sngTmpVal = 0.0
            Dim MaxValSht As Short = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = MaxValSht
            intTmpVal = MaxValSht
            sngTmpVal = CType((MaxValSht / 10), Decimal)

            ' Narrowing a NumericUpDown or TrackBar range clamps its current Value; for an up-down
            ' that raises ValueChanged, which runs DK_SenderD650_NumUpDwn_Snd_ValueChanged if that
            ' handler is attached.
            cntrl.NumUpDwn_HighAlrm_Snd.Maximum = sngTmpVal
            cntrl.NumUpDwn_HighWarn_Snd.Maximum = sngTmpVal - 0.1D
            cntrl.NumUpDwn_LowWarn_Snd.Maximum = sngTmpVal - 0.2D
            cntrl.NumUpDwn_LowAlrm_Snd.Maximum = sngTmpVal - 0.3D

            cntrl.TrckBr_HighAlrm_Snd.Maximum = intTmpVal
            cntrl.TrckBr_HighWarn_Snd.Maximum = intTmpVal - 1
            cntrl.TrckBr_LowWarn_Snd.Maximum = intTmpVal - 2
            cntrl.TrckBr_LowAlrm_Snd.Maximum = intTmpVal - 3

            cntrl.NumUpDwn_HighAlrm_Snd.Minimum = MinValShw + 0.3D
            cntrl.NumUpDwn_HighWarn_Snd.Minimum = MinValShw + 0.2D
            cntrl.NumUpDwn_LowWarn_Snd.Minimum = MinValShw + 0.1D

            cntrl.NumUpDwn_LowAlrm_Snd.Minimum = MinValShw

            cntrl.TrckBr_HighAlrm_Snd.Minimum = MinValSht + 3
            cntrl.TrckBr_HighWarn_Snd.Minimum = MinValSht + 2
            cntrl.TrckBr_LowWarn_Snd.Minimum = MinValSht + 1
            cntrl.TrckBr_LowAlrm_Snd.Minimum = MinValSht

        Catch ex As Exception
            If False Then MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Scans column 1 of the panel's 16 rows for the lowest value, starting from 0, so the result
    ''' is 0 unless some value is negative. A negative minimum is widened by 10 percent.
    ''' </summary>
    Private Function MinValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
        Dim ige As Integer, igs As Short

        Try

            'Check for the smallest value in the table and add 10% to it this value will be used as Minimum in all updowns 
            igs = 0
            For ige = 0 To 16 - 1
                If ValBuf(SndIx, ige, 1) < igs Then igs = ValBuf(SndIx, ige, 1)
            Next
            If igs >= 0 Then
                igs = 0
            Else
                ' For example, -40 gives -44, and -45 gives -49.5, which rounds to even as -50.
                ' Table values of -29790 or lower overflow Short here, and the Catch then returns
                ' 0.
                igs = CType((110 * igs) / 100, Short)
            End If
            Return igs

        Catch ex As Exception
            If False Then MsgBox(" MinValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Scans column 1 of the panel's 16 rows for the highest value, starting from 0. It raises the
    ''' result to at least the stored minimum plus 3 (or 3 when that minimum is not negative), then
    ''' widens it by 10 percent. For example, 300 becomes 330, and all values at or below 0 with
    ''' minimum 0 give 3, which becomes 3.3 and rounds to 3.
    ''' </summary>
    Private Function MaxValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
        Dim ige As Integer, igs As Short

        Try

            'Check for the largest value in the table and add 10% to it this value will be used as Maximum in all updowns 
            igs = 0
            For ige = 0 To 16 - 1
                If ValBuf(SndIx, ige, 1) > igs Then igs = ValBuf(SndIx, ige, 1)
            Next
            If SndMinValBuf(SndIx) < 0 Then
                ' The floor of minimum plus 3 keeps the one-step shifts in SetMaxValSndCntrl from
                ' leaving a trackbar with Minimum above Maximum. For example, minimum -1 with no
                ' positive value gives 2, equal to HighAlrm's trackbar minimum.
                If igs < SndMinValBuf(SndIx) + 3 Then igs = SndMinValBuf(SndIx) + 3
            Else
                If igs < 3 Then igs = 3
            End If

            ' Values of 29789 or more overflow Short after widening, and the Catch then returns 3.
            igs = CType((110 * igs) / 100, Short)
            Return igs

        Catch ex As Exception
            If False Then MsgBox(" MaxValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return +3
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Finds the key whose text equals the chosen input type; with duplicate texts the last match
    ''' wins, since the loop never exits early. It then copies that key's pairs, in enumeration
    ''' order, into the panel's SndTable rows (column 0 for the key, column 1 for the value). With
    ''' no match nothing changes. With fewer pairs than rows the remaining rows keep their old
    ''' contents.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)
        Dim TmpIndex As Integer = -1
        Dim ie As Integer

        Try
            'Find index
            For Each entry As KeyValuePair(Of Integer, String) In allSenderDict
                If entry.Value = SndInpTypeStr Then
                    TmpIndex = entry.Key
                End If
            Next

            If TmpIndex <> -1 Then
                ie = 0
                ' If the list has more pairs than SndTable has rows, the index error is swallowed
                ' and the rows already copied stay.
                For Each item As KeyValuePair(Of Integer, Integer) In listOfSenderValuesDict(TmpIndex)
                    SndTable(SndPgIxTmp, ie, 0) = item.Key
                    SndTable(SndPgIxTmp, ie, 1) = item.Value
                    ie += 1
                Next
            End If

        Catch ex As Exception
            If False Then MessageBox.Show("MainFrmm/FindIndexSetSenderTable()-->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#Region " Handle upd. & trckbr. things in DK_MultiControlD650 depend on combox "
    ''' <summary>
    ''' Updates the converted label for the changed threshold, moves its trackbar to ten times its
    ''' value, and pushes any threshold that is now out of order so neighbours stay 0.1 apart. Each
    ''' push sets another up-down's Value, which raises this handler again for that control and may
    ''' push further. Setting a Value outside an up-down's Minimum to Maximum throws, and there is
    ''' no Try here.
    ''' </summary>
    Private Sub DK_SenderD650_NumUpDwn_Snd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim updwnsnd As NumericUpDown
        Dim TempControl As DK_MultiControls.DK_SenderD650
        Dim CntrlNamePnlIxTmp As String
        Dim PnlIxTmp As Integer, UpDwnVal As Double

        'Find correct panel index for Control
        TempControl = DirectCast(sender.parent.parent, DK_MultiControls.DK_SenderD650)
        CntrlNamePnlIxTmp = CType(TempControl.Name, String)
        PnlIxTmp = CType(CntrlNamePnlIxTmp.Substring(CntrlNamePnlIxTmp.Length - 2, 2), Integer) - 1

        'Work with the UpDown 
        updwnsnd = DirectCast(sender, NumericUpDown)
        UpDwnVal = CType(updwnsnd.Value, Double)

        Select Case updwnsnd.Name
            ' For example, with LowAlrm set to 5.0 and LowWarn 4.0, HighWarn 6.0, HighAlrm 8.0,
            ' only LowWarn is pushed, to 5.1. The one-step shifts in SetMaxValSndCntrl keep pushes
            ' in range: LowAlrm at its maximum of 32.7 pushes HighAlrm to 33.0, exactly its own
            ' maximum.
            Case "NumUpDwn_LowAlrm_Snd"
                TempControl.Lbl_Val_LowAlrm_Snd.Text = CnvrtUnitToUnitStr(UpDwnVal, objSenderChart_Glb.SndTypIx(PnlIxTmp))
                ' The trackbar range is the up-down range times ten, so this stays in range; CType
                ' rounds, so 2.3 times 10 (slightly under 23 in floating point) still gives 23.
                TempControl.TrckBr_LowAlrm_Snd.Value = CType((UpDwnVal * 10), Integer)
                If UpDwnVal >= CType(TempControl.NumUpDwn_LowWarn_Snd.Value, Double) Then TempControl.NumUpDwn_LowWarn_Snd.Value = CType(UpDwnVal + 0.1, Decimal)
                If UpDwnVal >= CType(TempControl.NumUpDwn_HighWarn_Snd.Value, Double) Then TempControl.NumUpDwn_HighWarn_Snd.Value = CType(UpDwnVal + 0.2, Decimal)
                If UpDwnVal >= CType(TempControl.NumUpDwn_HighAlrm_Snd.Value, Double) Then TempControl.NumUpDwn_HighAlrm_Snd.Value = CType(UpDwnVal + 0.3, Decimal)
            Case "NumUpDwn_LowWarn_Snd"
                TempControl.Lbl_Val_LowWarn_Snd.Text = CnvrtUnitToUnitStr(UpDwnVal, objSenderChart_Glb.SndTypIx(PnlIxTmp))
                TempControl.TrckBr_LowWarn_Snd.Value = CType((UpDwnVal * 10), Integer)
                If UpDwnVal >= CType(TempControl.NumUpDwn_HighWarn_Snd.Value, Double) Then TempControl.NumUpDwn_HighWarn_Snd.Value = CType(UpDwnVal + 0.1, Decimal)
                If UpDwnVal >= CType(TempControl.NumUpDwn_HighAlrm_Snd.Value, Double) Then TempControl.NumUpDwn_HighAlrm_Snd.Value = CType(UpDwnVal + 0.2, Decimal)
                If UpDwnVal <= CType(TempControl.NumUpDwn_LowAlrm_Snd.Value, Double) Then TempControl.NumUpDwn_LowAlrm_Snd.Value = CType(UpDwnVal - 0.1, Decimal)
            Case "NumUpDwn_HighWarn_Snd"
                TempControl.Lbl_Val_HighWarn_Snd.Text = CnvrtUnitToUnitStr(UpDwnVal, objSenderChart_Glb.SndTypIx(PnlIxTmp))
                TempControl.TrckBr_HighWarn_Snd.Value = CType((UpDwnVal * 10), Integer)
                If UpDwnVal >= CType(TempControl.NumUpDwn_HighAlrm_Snd.Value, Double) Then TempControl.NumUpDwn_HighAlrm_Snd.Value = CType(UpDwnVal + 0.1, Decimal)
                If UpDwnVal <= CType(TempControl.NumUpDwn_LowWarn_Snd.Value, Double) Then TempControl.NumUpDwn_LowWarn_Snd.Value = CType(UpDwnVal - 0.1, Decimal)
                If UpDwnVal <= CType(TempControl.NumUpDwn_LowAlrm_Snd.Value, Double) Then TempControl.NumUpDwn_LowAlrm_Snd.Value = CType(UpDwnVal - 0.2, Decimal)
            Case "NumUpDwn_HighAlrm_Snd"
                TempControl.Lbl_Val_HighAlrm_Snd.Text = CnvrtUnitToUnitStr(UpDwnVal, objSenderChart_Glb.SndTypIx(PnlIxTmp))
                TempControl.TrckBr_HighAlrm_Snd.Value = CType((UpDwnVal * 10), Integer)
                If UpDwnVal <= CType(TempControl.NumUpDwn_HighWarn_Snd.Value, Double) Then TempControl.NumUpDwn_HighWarn_Snd.Value = CType(UpDwnVal - 0.1, Decimal)
                If UpDwnVal <= CType(TempControl.NumUpDwn_LowWarn_Snd.Value, Double) Then TempControl.NumUpDwn_LowWarn_Snd.Value = CType(UpDwnVal - 0.2, Decimal)
                If UpDwnVal <= CType(TempControl.NumUpDwn_LowAlrm_Snd.Value, Double) Then TempControl.NumUpDwn_LowAlrm_Snd.Value = CType(UpDwnVal - 0.3, Decimal)
        End Select
    End Sub

    ''' <summary>
    ''' Copies the trackbar position divided by 10 into the matching up-down, e.g. 235 gives 23.5;
    ''' that up-down's ValueChanged handler then does the labels, the ordering pushes and the
    ''' trackbar resync.
    ''' </summary>
    Private Sub DK_SenderD650_TrckBr_Snd_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim trckbrsnd As TrackBar
        Dim TempControl As DK_MultiControls.DK_SenderD650
        Dim CntrlNamePnlIxTmp As String
        Dim PnlIxTmp As Integer, trckbrVal As Double

        'Find correct panel index for Control
        TempControl = DirectCast(sender.parent.parent, DK_MultiControls.DK_SenderD650)
        CntrlNamePnlIxTmp = CType(TempControl.Name, String)
        PnlIxTmp = CType(CntrlNamePnlIxTmp.Substring(CntrlNamePnlIxTmp.Length - 2, 2), Integer) - 1

        'Work with the Trackbar
        trckbrsnd = DirectCast(sender, TrackBar)
        trckbrVal = CType(trckbrsnd.Value, Double)
        Select Case trckbrsnd.Name
            Case "TrckBr_LowAlrm_Snd"
                TempControl.NumUpDwn_LowAlrm_Snd.Value = CType((trckbrVal / 10), Decimal)
            Case "TrckBr_LowWarn_Snd"
                TempControl.NumUpDwn_LowWarn_Snd.Value = CType((trckbrVal / 10), Decimal)
            Case "TrckBr_HighWarn_Snd"
                TempControl.NumUpDwn_HighWarn_Snd.Value = CType((trckbrVal / 10), Decimal)
            Case "TrckBr_HighAlrm_Snd"
                TempControl.NumUpDwn_HighAlrm_Snd.Value = CType((trckbrVal / 10), Decimal)
        End Select

    End Sub
#End Region

End Class
End Namespace
