' Turns the mains configuration inputs into displayed voltage and frequency limit values, enables
' and disables the auto-exercise and counter-reset controls, and sizes the status-bar progress bar
' for data transfers. It also asks the user to confirm boot-mode and counter-reset commands, maps
' user-page combo indexes to label indexes, and unpacks packed LED status into panel button
' images. The limit methods read NomValSet and the numeric inputs and write only label text. The
' LED path runs in a fixed order: SetLedStatus fills DevLedSts from DevLedBytSts, then
' RefreshD500KBLeds reads DevLedSts and finally calls SetCntctrD500. Most handlers act only while
' AllEvntEnb is True.
Imports System.Resources
Imports D9001D.MainControlModule
Imports System.Threading.Thread

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes the line-to-neutral and line-to-line limit labels for the chosen row across all
    ''' three nominal sets, so each row has three label pairs.
    ''' </summary>
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)

        ' Only element 0 of each nominal array is used for voltage here; MainsFrqLimLblSet uses
        ' element 1 of the same arrays.
        Dim TmpLineNom() As Decimal = NomValSet(0)      '(0-Line,1-LL,2-PLN) 
        Dim TmpLLNom() As Decimal = NomValSet(1)      '(0-Line,1-LL,2-PLN) 
        Dim TmpPLNNom() As Decimal = NomValSet(2)      '(0-Line,1-LL,2-PLN) 

        Dim TmpRatnd As Decimal
        Dim TmpRatndL As Decimal
        Dim TmpRatndPLN As Decimal

        ' Each rated voltage is the nominal multiplied by the transformer value, e.g. a nominal of
        ' 230 with a value of 1 stays 230, and with 2 becomes 460.
        TmpRatnd = TmpLineNom(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        TmpRatndL = TmpLLNom(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        TmpRatndPLN = TmpPLNNom(0) * NumUpDwn_Cnfg_GnVltTrns.Value


        Dim LimLL As Decimal
        Dim LimPN As Decimal

        ' Any RowIx other than 0, 1, 2 or 255 matches no case, so no label is changed.
        Select Case RowIx

            Case 0 'LwrLim

                ' The limit is the rated value moved by a percentage of itself, rated × (1 +
                ' setting/100); with rated 230 and a setting of -10 this gives 230 - 23 = 207.0.
                LimPN = TmpRatnd + ((TmpRatnd * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                ' The line-to-line figure is always derived from the line-to-neutral limit through
                ' CoefPhNTPhPh, never from a separate nominal.
                LimLL = LimPN * CoefPhNTPhPh

                ' The "0.0" format rounds to one decimal place and uses the current culture's
                ' decimal separator.
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", LimLL)

                ' Same formula for the second nominal set; the result goes to the labels with
                ' suffix 1.
                LimPN = TmpRatndL + ((TmpRatndL * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                ' Same formula for the third nominal set; the result goes to the labels with
                ' suffix 2.
                LimPN = TmpRatndPLN + ((TmpRatndPLN * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", LimLL)

            Case 1 'UprLim
                LimPN = TmpRatnd + ((TmpRatnd * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", LimLL)

                LimPN = TmpRatndL + ((TmpRatndL * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                LimPN = TmpRatndPLN + ((TmpRatndPLN * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", LimLL)

            Case 2 'VltDrp
                ' The drop limit starts from the lower limit, not from the rated value. If the
                ' lower-limit setting changes, the drop labels also need a refresh with row 2 or
                ' 255, or they go stale.
                LimPN = TmpRatnd + ((TmpRatnd * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                ' The drop percentage is taken from the lower limit itself, e.g. lower limit 207
                ' with a drop of 10 gives 207 - 20.7 = 186.3.
                LimPN = LimPN - ((LimPN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", LimLL)

                LimPN = TmpRatndL + ((TmpRatndL * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimPN = LimPN - ((LimPN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                LimPN = TmpRatndPLN + ((TmpRatndPLN * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimPN = LimPN - ((LimPN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", LimLL)

            Case 255 'ALL
                ' Row 255 repeats the formulas of rows 0, 1 and 2 in full, so any change to a
                ' formula must be made in both places to keep the labels consistent.
                LimPN = TmpRatnd + ((TmpRatnd * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", LimLL)

                LimPN = TmpRatndL + ((TmpRatndL * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                LimPN = TmpRatndPLN + ((TmpRatndPLN * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", LimLL)

                LimPN = TmpRatnd + ((TmpRatnd * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", LimLL)

                LimPN = TmpRatndL + ((TmpRatndL * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                LimPN = TmpRatndPLN + ((TmpRatndPLN * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", LimLL)

                LimPN = TmpRatnd + ((TmpRatnd * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimPN = LimPN - ((LimPN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", LimLL)

                LimPN = TmpRatndL + ((TmpRatndL * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimPN = LimPN - ((LimPN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                LimPN = TmpRatndPLN + ((TmpRatndPLN * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimPN = LimPN - ((LimPN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LimLL = LimPN * CoefPhNTPhPh

                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", LimPN)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", LimLL)

        End Select


    End Sub 'D0545 V47 A06

    ''' <summary>
    ''' Refreshes the lower and upper frequency limit labels for the three nominal sets. Unlike the
    ''' voltage version, it applies no transformer scaling and produces no line-to-line value.
    ''' </summary>
    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)


        Dim TmpLineNom() As Decimal = NomValSet(0)      '(0-Line,1-LL,2-PLN) 
        Dim TmpLLNom() As Decimal = NomValSet(1)      '(0-Line,1-LL,2-PLN) 
        Dim TmpPLNNom() As Decimal = NomValSet(2)      '(0-Line,1-LL,2-PLN) 

        Dim TmpRatnd As Decimal
        Dim TmpRatndL As Decimal
        Dim TmpRatndPLN As Decimal

        ' Element 1 of each nominal array is the frequency base.
        TmpRatnd = TmpLineNom(1)
        TmpRatndL = TmpLLNom(1)
        TmpRatndPLN = TmpPLNNom(1)


        Dim LimFrq As Decimal

        Select Case RowIx   ' (0-LwrLim,1-UprLim,255-ALL) to set limit labels for Mains frequency 
            Case 0
                ' The formula matches the voltage limits, e.g. a base of 50 with a setting of -5
                ' gives 50 - 2.5 = 47.5. RowIx 2 has no case here, so passing it changes nothing.
                LimFrq = TmpRatnd + ((TmpRatnd * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", LimFrq)

                LimFrq = TmpRatndL + ((TmpRatndL * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", LimFrq)

                LimFrq = TmpRatndPLN + ((TmpRatndPLN * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", LimFrq)


            Case 1
                LimFrq = TmpRatnd + ((TmpRatnd * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", LimFrq)

                LimFrq = TmpRatndL + ((TmpRatndL * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", LimFrq)

                LimFrq = TmpRatndPLN + ((TmpRatndPLN * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", LimFrq)


            Case 255 'ALL

                LimFrq = TmpRatnd + ((TmpRatnd * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", LimFrq)

                LimFrq = TmpRatndL + ((TmpRatndL * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", LimFrq)

                LimFrq = TmpRatndPLN + ((TmpRatndPLN * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", LimFrq)

                LimFrq = TmpRatnd + ((TmpRatnd * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", LimFrq)

                LimFrq = TmpRatndL + ((TmpRatndL * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", LimFrq)

                LimFrq = TmpRatndPLN + ((TmpRatndPLN * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", LimFrq)


        End Select


    End Sub 'D0545 V47 A06

    '=========================================Auto Exercise Routine start here =================================

    Private Sub ExrcsWeekEnable(ByVal Enbl As Boolean)

        ' Sets all seven week selectors to Enbl without checking the period selection, unlike
        ' ExrcsPageGrpBxEnable.
        CmbBx_Cnfg_MdExrWk1.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk2.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk3.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk4.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk5.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk6.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk7.Enabled = Enbl


    End Sub

    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)

        ' Applies one enable state to every control on the exercise page, except that the week
        ' selectors follow the period rule below.
        ChckBx_Cnfg_MdExrOnLd.Enabled = (Enbl)
        CmbBx_Cnfg_MdExrPrd.Enabled = (Enbl)
        ' Disabling always reaches the week selectors. Enabling reaches them only when the period
        ' index is above 0, so with period index 0 they keep whatever Enabled state they already
        ' had.
        If (Enbl And CmbBx_Cnfg_MdExrPrd.SelectedIndex > 0) Or Not Enbl Then
            CmbBx_Cnfg_MdExrWk1.Enabled = (Enbl)
            CmbBx_Cnfg_MdExrWk2.Enabled = (Enbl)
            CmbBx_Cnfg_MdExrWk3.Enabled = (Enbl)
            CmbBx_Cnfg_MdExrWk4.Enabled = (Enbl)
            CmbBx_Cnfg_MdExrWk5.Enabled = (Enbl)
            CmbBx_Cnfg_MdExrWk6.Enabled = (Enbl)
            CmbBx_Cnfg_MdExrWk7.Enabled = (Enbl)
        End If

        ' The day, start-time and duration controls for all seven rows follow Enbl with no further
        ' condition.
        CmbBx_Cnfg_MdExrDay1.Enabled = (Enbl)
        CmbBx_Cnfg_MdExrDay2.Enabled = (Enbl)
        CmbBx_Cnfg_MdExrDay3.Enabled = (Enbl)
        CmbBx_Cnfg_MdExrDay4.Enabled = (Enbl)
        CmbBx_Cnfg_MdExrDay5.Enabled = (Enbl)
        CmbBx_Cnfg_MdExrDay6.Enabled = (Enbl)
        CmbBx_Cnfg_MdExrDay7.Enabled = (Enbl)

        DtTmPckr_ExrStrTm1.Enabled = (Enbl)
        DtTmPckr_ExrStrTm2.Enabled = (Enbl)
        DtTmPckr_ExrStrTm3.Enabled = (Enbl)
        DtTmPckr_ExrStrTm4.Enabled = (Enbl)
        DtTmPckr_ExrStrTm5.Enabled = (Enbl)
        DtTmPckr_ExrStrTm6.Enabled = (Enbl)
        DtTmPckr_ExrStrTm7.Enabled = (Enbl)


        DtTmPckr_ExrDrtTm1.Enabled = (Enbl)
        DtTmPckr_ExrDrtTm2.Enabled = (Enbl)
        DtTmPckr_ExrDrtTm3.Enabled = (Enbl)
        DtTmPckr_ExrDrtTm4.Enabled = (Enbl)
        DtTmPckr_ExrDrtTm5.Enabled = (Enbl)
        DtTmPckr_ExrDrtTm6.Enabled = (Enbl)
        DtTmPckr_ExrDrtTm7.Enabled = (Enbl)

    End Sub


    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged

        ' While AllEvntEnb is False, ticking the checkbox leaves the page controls unchanged, so
        ' any code that sets the checkbox in that state must also set the controls itself.
        If AllEvntEnb Then
            If ChckBx_Cnfg_MdExrEnb.Checked Then
                ExrcsPageGrpBxEnable(True)
            Else
                ExrcsPageGrpBxEnable(False)
            End If
        End If
    End Sub

    '=========================================Auto Exercise Routine end here =================================

    Private Sub LoadBckgrndPic()

        ' Picks a resource image by DeviceType; any DeviceType other than 1 or 2 leaves LdImg as
        ' Nothing.
        Dim LdImg As Image = Nothing

        If DeviceType = 1 Then          'd630v24
            LdImg = My.Resources.D700a               'LoadImage
        ElseIf DeviceType = 2 Then      'd500
            LdImg = My.Resources.D500a               'LoadImage
        End If

    End Sub 'D0545 V47 A06


    Private Sub SetPageForDevice() 'Upgrade : V38 D0030: function override
        Try
            ' Every case is empty, so the method currently changes nothing on the page.
            Select Case DeviceType 'MBVariable.DeviceType          '(0-NA,1-d630v24,2-d500) 
                Case 1   'd630v24

                Case 2  'd500

                Case Else

            End Select
        Catch ex As Exception
            ' The If False guard stops the message box from ever showing, so any exception here is
            ' swallowed without notice.
            If False Then MsgBox(" SetPageForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try


    End Sub  'D0545 V47 A06


    ''' <summary>
    ''' Sets up or hides the status-bar progress bar. When sts is True, the maximum is the number of
    ''' steps expected for the transfer, and PrgrsBarCnt is cleared.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)  'to decrement pbar operation for the USB mode

        Dim Vl As Integer
        Dim RegsCnt As Integer

        If sts = True Then

            ' Vl stays 0 for any ConnectType other than 0, 1 or 2, and in that case the bar's
            ' maximum becomes 0.
            Select Case ConnectType
                Case 0
                    ' For connection types 0 and 1 the step count is blocks × factor; with the
                    ' defaults that is 32 × 1 = 32.
                    Vl = (BlckCnt * Cfc)
                Case 1
                    Vl = (BlckCnt * Cfc)
                Case 2
                    ' For type 2 the count is based on the total registers, which is 64 × 32 =
                    ' 2048 with the defaults.
                    RegsCnt = (RegCnt * BlckCnt)

                    If RdWr = 0 Then
                        ' UsbMaxDataSize is a shared field, so after this call it holds the chunk
                        ' size of the last read or write setup.
                        UsbMaxDataSize = 28      'read case
                    Else
                        UsbMaxDataSize = 26      'write case
                    End If

                    ' If the register total does not exceed one chunk, Vl stays 0.
                    If RegsCnt > UsbMaxDataSize Then
                        ' Integer division counts the full chunks. CByte throws OverflowException
                        ' if the quotient exceeds 255, and the Catch-free body lets that exception
                        ' propagate.
                        Vl = CByte(RegsCnt \ UsbMaxDataSize) * Cfc
                        If (RegsCnt Mod UsbMaxDataSize) > 0 Then
                            ' A partial chunk adds one more step. For example, a read of 2048
                            ' registers with chunk size 28 gives 73 full chunks plus a remainder
                            ' of 4, so 74 steps; a write with chunk size 26 gives 78 plus a
                            ' remainder of 20, so 79 steps.
                            Vl = CByte((RegsCnt \ UsbMaxDataSize) + 1) * Cfc
                        End If
                    End If

            End Select

            PrgrsBarCnt = 0
            TlStrpPrgrssBr.Maximum = Vl
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True
        Else
            ' Hiding also resets Value, so the next display starts from empty.
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If

    End Sub 'D0545 V47 A06

    Private Sub SetDeviceBootMode()

        Dim StrMsg As String = ""

        ' The warning text is built from five localized lines, looked up in languageDict by key.
        StrMsg = languageDict("Msg1") + vbNewLine
        StrMsg = StrMsg + languageDict("Msg2") + vbNewLine
        StrMsg = StrMsg + languageDict("Msg3") + vbNewLine
        StrMsg = StrMsg + languageDict("Msg4") + vbNewLine
        StrMsg = StrMsg + languageDict("Msg5") + vbNewLine

        ' The boot command is sent only if the user presses OK; Cancel leaves everything
        ' unchanged.
        If (MessageBox.Show(StrMsg, "" + languageDict("Warning").ToString + "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK) Then

            SendBootCommand()

            ' Success is judged from UsbBufWrSucces as it stands after SendBootCommand returns.
            If UsbBufWrSucces Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd").ToString  'Boot command Sent!.

                ' Scan mode is cleared only when the command went out; after a failed send,
                ' scanning stays as it was.
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd").ToString  'Boot command Not Sent!.
            End If

        End If

    End Sub

    '=============================================================================================
    'Code End Here for Flash Prgrmming
    '=============================================================================================
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click

        If AllEvntEnb Then

            ' The click sends nothing itself; it only records request type 10 and raises the
            ' pending and fast-response flags.
            RequestType = 10       'bytAddr_UsbCmd_D500_MdRd
            RequestPending = True
            FastRqstRspns = True

        End If

    End Sub

    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged
        If AllEvntEnb Then
            If CmbBx_Cnfg_MdmSlct.SelectedIndex = 1 Then ' if USB selected
                ' Baud index 5 is forced and then locked. Choosing any other index re-enables the
                ' baud selector but keeps the baud rate that is currently selected.
                CmbBx_Cnfg_MdmBaud.SelectedIndex = 5 ' then making 115200 
                CmbBx_Cnfg_MdmBaud.Select() ' focus on baud rate selection
                CmbBx_Cnfg_MdmBaud.Enabled = False ' than disable it.
            Else
                CmbBx_Cnfg_MdmBaud.Enabled = True
            End If
        End If
    End Sub

    Public Sub SetClrCntrsRstBtn(ByVal sts As Boolean)
        ' These seven buttons follow sts directly.
        Btn_Rst_GenRun.Enabled = sts
        Btn_Rst_GenCrnk.Enabled = sts
        Btn_Rst_AllCntrs.Enabled = sts
        Btn_Rst_GenkW.Enabled = sts
        Btn_Rst_GenkVArI.Enabled = sts
        Btn_Rst_GenkVArC.Enabled = sts
        btn_EngineRunHours_write.Enabled = sts

        ' When sts is True, each service counter button is enabled only if its CntrsEngSrvVisual
        ' entry (index 0, 1 or 2) is True. When sts is False, all three are disabled regardless of
        ' those entries.
        If sts Then
            If CntrsEngSrvVisual(0) = True Then
                Btn_Rst_EngSrv1.Enabled = True
            Else
                Btn_Rst_EngSrv1.Enabled = False
            End If

            If CntrsEngSrvVisual(1) = True Then
                Btn_Rst_EngSrv2.Enabled = True
            Else
                Btn_Rst_EngSrv2.Enabled = False
            End If

            If CntrsEngSrvVisual(2) = True Then
                Btn_Rst_EngHrs3.Enabled = True
            Else
                Btn_Rst_EngHrs3.Enabled = False
            End If
        Else
            Btn_Rst_EngSrv1.Enabled = False
            Btn_Rst_EngSrv2.Enabled = False
            Btn_Rst_EngHrs3.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Asks for confirmation and then resets the counters chosen by CntrIx, which is passed to
    ''' ResetDevCounters as a bit mask.
    ''' </summary>
    Private Sub CountersReset(ByVal CntrIx As Integer)
        Dim strMsg As String = Nothing
        ' RstSrv is a bit mask; the single-counter cases use the values 1, 2, 8, 16, 32, 64, 128
        ' and 256. No case here uses the value 4.
        Dim RstSrv As UInt16 = 0

        Try
            Select Case CntrIx
                Case 1                'enumCntrEngSrv1 = 1
                    strMsg = languageDict("Msg1CntrRst").ToString '"Reset Engine Service 1 Counter?"
                    RstSrv = 1
                Case 2                'enumCntrEngSrv2
                    strMsg = languageDict("Msg2CntrRst").ToString '"Reset Engine Service 2 Counter?"
                    RstSrv = 2
                Case 4                'enumCntrEngHrs3 
                    strMsg = languageDict("Msg4CntrRst").ToString '"Reset Engine Running Hrs3 Counter?" 
                    RstSrv = 64
                Case 5                'enumCntrNoStartTrip 
                    strMsg = languageDict("Msg5CntrRst").ToString '"Reset No Start Trip Counter?" 
                    RstSrv = 128
                Case 6                'enumCntrTotalCrnk 
                    strMsg = languageDict("Msg6CntrRst").ToString '"Reset Total Cranks Counter?" 
                    RstSrv = 256
                Case 7                'enumCntrGenRunHrs 
                    strMsg = languageDict("Msg7CntrRst").ToString '"Reset Gen Run Hours Counter?"
                    RstSrv = 8
                Case 9                'enumCntrGenEnergykWHr 
                    strMsg = languageDict("Msg9CntrRst").ToString '"Reset Gen Energy kWHr Counter?"
                    RstSrv = 16
                Case 11                'enumCntrGenEnergykVArLdCHr
                    strMsg = languageDict("Msg11CntrRst").ToString '"Reset Gen Energy kVArCHr Counter?"
                    RstSrv = 32
                Case 13
                    strMsg = languageDict("Msg13CntrRst").ToString
                    ' 511 is bits 0 through 8 combined (1 + 2 + 4 + … + 256), which selects every
                    ' counter bit at once.
                    RstSrv = 511
            End Select

            ' Any CntrIx without a case leaves strMsg as Nothing and RstSrv as 0, and the
            ' confirmation box is still shown.
            If (MsgBox(strMsg, MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, "" + languageDict("CounterReset").ToString + "!") = MsgBoxResult.Ok) Then
                ResetDevCounters(RstSrv) 'D0545 V47 A06
            End If


        Catch ex As Exception
            If False Then MsgBox("CountersReset() : ---> " + ex.Message + "", MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try


    End Sub 'D0545 V47 A06 

    Public Sub EnbDisUsrPgCmbBx(ByVal sts As Boolean)
        ' Enables or disables all twelve user-page parameter selectors together.
        CmbBx_Scd_UsrPg_Prm1.Enabled = sts
        CmbBx_Scd_UsrPg_Prm2.Enabled = sts
        CmbBx_Scd_UsrPg_Prm3.Enabled = sts
        CmbBx_Scd_UsrPg_Prm4.Enabled = sts
        CmbBx_Scd_UsrPg_Prm5.Enabled = sts
        CmbBx_Scd_UsrPg_Prm6.Enabled = sts
        CmbBx_Scd_UsrPg_Prm7.Enabled = sts
        CmbBx_Scd_UsrPg_Prm8.Enabled = sts
        CmbBx_Scd_UsrPg_Prm9.Enabled = sts
        CmbBx_Scd_UsrPg_Prm10.Enabled = sts
        CmbBx_Scd_UsrPg_Prm11.Enabled = sts
        CmbBx_Scd_UsrPg_Prm12.Enabled = sts
    End Sub

    ''' <summary>
    ''' Converts a combo index into the label index stored in UsrPgSdwLblIx(SdwIx); -1 marks an
    ''' index that has no mapping.
    ''' </summary>
    Public Sub SetUsrPgSdwLblIx(ByVal SdwIx As Integer, ByVal CmbBxIx As Integer)

        Try
            ' Indexes up to 51 are stored unchanged, which includes negative values, so a
            ' SelectedIndex of -1 is stored as -1.
            If CmbBxIx <= 51 Then                               'User to Device Parameters Index Mapping
                UsrPgSdwLblIx(SdwIx) = CmbBxIx

            ElseIf (CmbBxIx >= 52 And CmbBxIx <= 55) Then        'Nominal Parameter Reverse Map
                ' The range 52–55 is shifted to 54–57.
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 2

            ElseIf (CmbBxIx >= 56 And CmbBxIx <= 60) Then        'Level 2 Parameter Reverse Map
                ' The range 56–60 is shifted to 77–81, e.g. 58 is stored as 79.
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 21 'ADDED BCZ OF RELOAD OF CANT GET ALARM STATUS ON VISUAL OF USER PAGE

            ElseIf (CmbBxIx = 61 Or CmbBxIx = 62 Or CmbBxIx = 63 Or CmbBxIx = 64 Or CmbBxIx = 65) Then
                ' The range 61–65 is shifted to 91–95.
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30 ' Frequency addition cmbbox

            Else
                UsrPgSdwLblIx(SdwIx) = -1        'others
            End If
        Catch ex As Exception
            ' An SdwIx outside UsrPgSdwLblIx raises an exception that is silently swallowed here,
            ' leaving the entry unchanged.
            If False Then MsgBox("SetUsrPgSdwLblIx() : ---> " + ex.Message + "", MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub 'D0545 V47 A06 

#Region " D9001 D Related Code"

    ''' <summary>
    ''' Expands the packed LED words into 32 two-bit states and then redraws the panel buttons.
    ''' </summary>
    Private Sub SetLedStatus()

        Try

            Dim ByCntr As Integer
            Dim BitCntr As Integer

            ' The loop fills DevLedSts(0) to DevLedSts(31), with slot ByCntr × 8 + BitCntr.
            For ByCntr = 0 To 3     '4 Bytes

                For BitCntr = 0 To 7   '8 Bits per byte

                    ' Each DevLedBytSts element is read as eight 2-bit fields, where field n
                    ' occupies bits 2n and 2n+1. For example, the value &H34 gives field 0 = 0,
                    ' field 1 = 1 and field 2 = 3.
                    DevLedSts(ByCntr * 8 + BitCntr) = (DevLedBytSts(ByCntr) >> (2 * BitCntr)) And (&H3)

                Next
            Next

            ' Because the refresh is inside the Try, an exception during unpacking skips the
            ' redraw, and the Catch hides it.
            RefreshD500KBLeds()

        Catch ex As Exception

        End Try


    End Sub

    Private Sub RefreshD500KBLeds()
        'Cntrl_Mns_MscStts       :           A13
        'Cntrl_Gen_MscStts       :           A15

        If DevLedSts(8) = 0 Then    'test
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0) '0-Off,1-Blink,2-On 
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2) '0-Off,1-Blink,2-On 
        End If

        If (DevLedSts(9) = 0) Then  'run D1.0
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0) '0-Off,1-Blink,2-On
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2) '0-Off,1-Blink,2-On
        End If

        If (DevLedSts(10) = 0) Then  ' Auto  D1.0
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If


        If (DevLedSts(11) = 0) Then  'Stop D1.0
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)   '0-Off,1-Blink,2-On
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)   '0-Off,1-Blink,2-On
        End If

        'MCB              :           A13 BIT D2 AND D3
        If Not (DevLedSts(14) = 0) Then  'd2.61 01-On 10-Blink 00-Off
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4) 'blink
        Else
            If DevLedSts(12) = 0 Then    'state setting
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0) 'Off
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2) 'ON
            End If
        End If

        'GCB              :           A15 BIT D6 and D7
        If DevLedSts(7) = 0 Then
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0) '0-Off,1-Blink,2-On
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2) '0-Off,1-Blink,2-On
        End If

        ' This runs after all button images have been set from the current DevLedSts.
        SetCntctrD500()


    End Sub

#End Region

End Class
End Namespace
