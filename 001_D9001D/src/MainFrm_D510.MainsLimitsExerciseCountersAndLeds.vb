Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Show the Mains voltage limits on all phases
    ''' Also set the Mains Voltage Limit and Voltage Drop
    ''' For standard chosen
    ''' </summary>
    ''' <param name="RowIx"></param>
    ''' <remarks></remarks>
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        Dim NomVallL1() As Decimal
        Dim NomVallL2() As Decimal
        Dim NomVallL3() As Decimal

        Dim NomValLNL1 As Decimal
        Dim NomValLNL2 As Decimal
        Dim NomValLNL3 As Decimal

        Dim ReadValue As Decimal
        Dim tempvalue As Decimal

        '   Get LL Nominal Value of sense voltage from Current row index combo
        '   Be sure that FLASH store LL data
        NomVallL1 = (NomValSet(0))
        NomVallL2 = (NomValSet(1))
        NomVallL3 = (NomValSet(2))

        ' NomValSet(n) gives the nominal values for phase n. Element 0 is the voltage, which is
        ' scaled here by the NumUpDwn_Cnfg_GnVltTrns value.
        NomValLNL1 = NomVallL1(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        NomValLNL2 = NomVallL2(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        NomValLNL3 = NomVallL3(0) * NumUpDwn_Cnfg_GnVltTrns.Value

        '   First Calculate Voltage Limits
        Select Case (RowIx)

            Case 0
                tempvalue = NomValLNL1 + ((NomValLNL1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                ' "{0:0.0}" rounds to one decimal and uses the current culture's decimal
                ' separator.
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", ReadValue)

                tempvalue = NomValLNL2 + ((NomValLNL2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", ReadValue)

                tempvalue = NomValLNL3 + ((NomValLNL3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", ReadValue)

            Case 1
                tempvalue = NomValLNL1 + ((NomValLNL1 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", ReadValue)

                tempvalue = NomValLNL2 + ((NomValLNL2 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", ReadValue)

                tempvalue = NomValLNL3 + ((NomValLNL3 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", ReadValue)

            Case 2
                ' The drop row is derived from the low limit, not from nominal: 207 with a 10
                ' percent drop gives 207 - 20.7 = 186.3. Changing the low limit with RowIx 0 alone
                ' leaves these drop labels on their old value.
                tempvalue = NomValLNL1 + ((NomValLNL1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                tempvalue = tempvalue - ((tempvalue * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", ReadValue)

                tempvalue = NomValLNL2 + ((NomValLNL2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                tempvalue = tempvalue - ((tempvalue * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", ReadValue)

                tempvalue = NomValLNL3 + ((NomValLNL3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                tempvalue = tempvalue - ((tempvalue * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", ReadValue)

            Case 255                        '   Refresh all labels
                tempvalue = NomValLNL1 + ((NomValLNL1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", ReadValue)

                tempvalue = NomValLNL2 + ((NomValLNL2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", ReadValue)

                tempvalue = NomValLNL3 + ((NomValLNL3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", ReadValue)

                tempvalue = NomValLNL1 + ((NomValLNL1 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", ReadValue)

                tempvalue = NomValLNL2 + ((NomValLNL2 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", ReadValue)

                tempvalue = NomValLNL3 + ((NomValLNL3 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", ReadValue)

                tempvalue = NomValLNL1 + ((NomValLNL1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                tempvalue = tempvalue - ((tempvalue * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", ReadValue)

                tempvalue = NomValLNL2 + ((NomValLNL2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                tempvalue = tempvalue - ((tempvalue * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", ReadValue)

                tempvalue = NomValLNL3 + ((NomValLNL3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                tempvalue = tempvalue - ((tempvalue * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                ReadValue = tempvalue * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", tempvalue)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", ReadValue)

        End Select
    End Sub
    ''' <summary>
    ''' Set the Mains Frequency Limits for chosen standard
    ''' Both limits are taken from the FLASH Nominal values.
    ''' </summary>
    ''' <param name="RowIx"></param>
    ''' <remarks></remarks>
    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)
        Dim NomVallL1() As Decimal
        Dim NomVallL2() As Decimal
        Dim NomVallL3() As Decimal

        Dim NomFreqL1 As Decimal
        Dim NomFreqL2 As Decimal
        Dim NomFreqL3 As Decimal

        Dim ReadValue As Decimal

        ' Get Freq Nominal Value of sense frequency from Current row index combo
        ' Be sure that FLASH store that data
        NomVallL1 = (NomValSet(0))
        NomVallL2 = (NomValSet(1))
        NomVallL3 = (NomValSet(2))

        ' Element 1 of each NomValSet entry is the nominal frequency. Unlike the voltage, it is
        ' not multiplied by the NumUpDwn_Cnfg_GnVltTrns value.
        NomFreqL1 = NomVallL1(1)
        NomFreqL2 = NomVallL2(1)
        NomFreqL3 = NomVallL3(1)

        ' RowIx 0 sets the low labels, 1 the high labels and 255 both, while other values change
        ' nothing. For example, 50 with -5 gives 47.5.
        Select Case (RowIx)

            Case 0
                ReadValue = NomFreqL1 + ((NomFreqL1 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", ReadValue)
                ReadValue = NomFreqL2 + ((NomFreqL2 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", ReadValue)
                ReadValue = NomFreqL3 + ((NomFreqL3 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", ReadValue)

            Case 1
                ReadValue = NomFreqL1 + ((NomFreqL1 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", ReadValue)
                ReadValue = NomFreqL2 + ((NomFreqL2 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", ReadValue)
                ReadValue = NomFreqL3 + ((NomFreqL3 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", ReadValue)

            Case 255                            '   Refresh all labels
                ReadValue = NomFreqL1 + ((NomFreqL1 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", ReadValue)
                ReadValue = NomFreqL2 + ((NomFreqL2 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", ReadValue)
                ReadValue = NomFreqL3 + ((NomFreqL3 * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", ReadValue)

                ReadValue = NomFreqL1 + ((NomFreqL1 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", ReadValue)
                ReadValue = NomFreqL2 + ((NomFreqL2 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", ReadValue)
                ReadValue = NomFreqL3 + ((NomFreqL3 * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", ReadValue)

        End Select
    End Sub
    ''' <summary>
    ''' Set condition for enabling exerise week, depending on the value in combo box
    ''' </summary>
    ''' <param name="Enbl"></param>
    ''' <remarks></remarks>
    Private Sub ExrcsWeekEnable(ByVal Enbl As Boolean)
        CmbBx_Cnfg_MdExrWk1.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk2.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk3.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk4.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk5.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk6.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk7.Enabled = Enbl
    End Sub
    ''' <summary>
    ''' Turn On/Off Generator Test Exercise on the screen depending on the status(Enbl)
    ''' and all conditions from flags and Combobox status
    ''' </summary>
    ''' <param name="Enbl"></param>
    ''' <remarks></remarks>
    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)
        ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl
        CmbBx_Cnfg_MdExrPrd.Enabled = Enbl

        ' The week combos are enabled only when a period beyond index 0 is chosen, but disabling
        ' always reaches them. With Enbl True and the index at 0 or -1, they keep their current
        ' state.
        If (Enbl And CmbBx_Cnfg_MdExrPrd.SelectedIndex > 0) Or (Enbl = False) Then
            CmbBx_Cnfg_MdExrWk1.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk2.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk3.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk4.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk5.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk6.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk7.Enabled = Enbl
        End If

        CmbBx_Cnfg_MdExrDay1.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay2.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay3.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay4.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay5.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay6.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay7.Enabled = Enbl

        DtTmPckr_ExrStrTm1.Enabled = Enbl
        DtTmPckr_ExrStrTm2.Enabled = Enbl
        DtTmPckr_ExrStrTm3.Enabled = Enbl
        DtTmPckr_ExrStrTm4.Enabled = Enbl
        DtTmPckr_ExrStrTm5.Enabled = Enbl
        DtTmPckr_ExrStrTm6.Enabled = Enbl
        DtTmPckr_ExrStrTm7.Enabled = Enbl

        DtTmPckr_ExrDrtTm1.Enabled = Enbl
        DtTmPckr_ExrDrtTm2.Enabled = Enbl
        DtTmPckr_ExrDrtTm3.Enabled = Enbl
        DtTmPckr_ExrDrtTm4.Enabled = Enbl
        DtTmPckr_ExrDrtTm5.Enabled = Enbl
        DtTmPckr_ExrDrtTm6.Enabled = Enbl
        DtTmPckr_ExrDrtTm7.Enabled = Enbl
    End Sub
    ''' <summary>
    ''' Setting the configuration page based on the value of the Generator's exercise flag.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged
        ' Nothing happens while AllEvntEnb is False, so code that sets Checked at that time must
        ' call ExrcsPageGrpBxEnable itself.
        If AllEvntEnb Then
            If ChckBx_Cnfg_MdExrEnb.Checked = True Then
                ExrcsPageGrpBxEnable(True)
            Else
                ExrcsPageGrpBxEnable(False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Setting the File image for different Device.  
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadBckgrndPic()
        Dim PicName As Image = Nothing

        If (DeviceType = 1) Then
            PicName = My.Resources.D700a                                ' Set filename to DT700 picture
        ElseIf (DeviceType = 2) Then
            PicName = My.Resources.D500a                                ' Set filename to DT500 picture
        End If
    End Sub
    ''' <summary>
    ''' Set the page based on the current Device Type( D500 or D700) and set usrable pages for current device.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPageForDevice()
        Dim StsPg As Boolean

        Try
            Select Case (DeviceType)

                Case 1

                    StsPg = True

                Case 2

                    StsPg = False

                Case Else
                    StsPg = False
            End Select

            '   Setup DT500 specific Controls.
            IOScdSetForDevice()
            '   synchronization form control
            SynchronizationPagesEnabledByDeviceType(DevTypInfo(0))

        Catch ex As Exception
            If (False) Then
                MsgBox(" SetPageForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Set the progress bar to an appropriate value depending on how many read/write actions there are to complete.
    ''' </summary>
    ''' <param name="sts">Whether the progress bar is visible </param>
    ''' <param name="RegCnt">Number of registers per cycle (used for DT510) Default = 64 </param>
    ''' <param name="BlckCnt">Number of blocks per port (DT510) / cycle (Modbus) / file (ymodem) Default = 32 </param>
    ''' <param name="Cfc">Minimum value in ProgressBar for complete one block, most commonly 1</param>
    ''' <param name="RdWr">Trivial when Reading a block, but when Writing a block this variable is set to 1 </param>
    ''' <remarks></remarks>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Dim PrgsMax As Integer
        Dim PrgsChld As Integer

        If (sts = True) Then        ' Making progress bar visible, and set the Maximum value
                                    ' depending on the type of connection.
            Select Case (ConnectType)

                Case 0                             ' TCP - depends on No. of Blocks/Port (Def. 32 blocks) 

                    PrgsMax = BlckCnt * Cfc

                Case 1                             ' if COM1 connection, depends on No. of Blocks/FILE (Def. 16/32 blocks)

                    PrgsMax = BlckCnt * Cfc

                Case 2                             ' if Connection is USB, divide with USB buffer size.

                    PrgsChld = (RegCnt * BlckCnt)             ' No of Reg per Cycle (64/256)
                    '                                       ' multiply with No of Bloc per Port (32/256)
                    '                                       ' Divide that by USB Buffer Size, and Multiply result with Cfc
                    '                                       ' Because Read and Wrire request is not the same size, 
                    '                                       ' buffer size is adjusted for Write telegram

                    If (RdWr = 0) Then
                        ' UsbMaxDataSize is a field, so the size chosen here stays in effect after
                        ' this call.
                        UsbMaxDataSize = 28
                    Else
                        UsbMaxDataSize = 26
                    End If

                    ' If PrgsChld is not above UsbMaxDataSize, PrgsMax stays 0 and the bar's
                    ' maximum is 0.
                    If (PrgsChld > UsbMaxDataSize) Then
                        ' The USB bar counts chunks of UsbMaxDataSize registers. With the
                        ' defaults, 64 * 32 = 2048 registers and 2048 \ 28 = 73. The quotient
                        ' may pass 255, for example 256 * 256 \ 28 = 2340.
                        PrgsMax = (PrgsChld \ UsbMaxDataSize) * Cfc

                        If ((PrgsChld Mod UsbMaxDataSize) > 0) Then
                            ' With a remainder the maximum is quotient + 1. The defaults give 2048
                            ' Mod 28 = 4, so the maximum becomes 74.
                            PrgsMax = ((PrgsChld \ UsbMaxDataSize) + 1) * Cfc
                        End If
                    End If

            End Select

            ' PrgrsBarCnt restarts at 0 each time a bar is shown.
            PrgrsBarCnt = 0

            ' Maximum is set before Value because Value must lie between Minimum and Maximum, and
            ' 0 is valid for any PrgsMax of 0 or more. A ConnectType outside 0..2 leaves PrgsMax
            ' at 0.
            TlStrpPrgrssBr.Maximum = PrgsMax

            TlStrpPrgrssBr.Value = 0

            TlStrpPrgrssBr.Visible = True

        Else

            TlStrpPrgrssBr.Visible = False

            TlStrpPrgrssBr.Value = 0

        End If
    End Sub
    ''' <summary>
    ''' Send device to boot mode
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDeviceBootMode()
        Dim MsgInfo As String = ""              ' Set Language recources

        MsgInfo = languageDict("Msg1") + vbNewLine
        MsgInfo = MsgInfo + languageDict("Msg2") + vbNewLine
        MsgInfo = MsgInfo + languageDict("Msg3") + vbNewLine
        MsgInfo = MsgInfo + languageDict("Msg4") + vbNewLine
        MsgInfo = MsgInfo + languageDict("Msg5") + vbNewLine

        ' Cancel sends nothing and leaves the status text unchanged.
        If MessageBox.Show(MsgInfo, languageDict("Warning") & "!",
                MessageBoxButtons.OKCancel,
                MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.OK Then

            SendBootCommand()

            ' Scan mode is turned off only when UsbBufWrSucces is True; otherwise it stays as it
            ' was.
            If (UsbBufWrSucces) Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False                                      ' Disengage ScanMode
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If

        End If
    End Sub
    ''' <summary>
    ''' Send device to boot mode
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        If (AllEvntEnb = True) Then
            ' This handler only sets request flags and sends nothing itself. RequestType is set
            ' before RequestPending so the type is already in place when the pending flag is seen.
            RequestType = 10
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub
    ''' <summary>
    ''' If user choose Serial modem , set the baud rate
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged
        If (AllEvntEnb = True) Then
            ' Index 1 forces baud index 5 and locks the baud combo. Any other choice unlocks it
            ' but keeps the baud already selected. Changes are ignored while AllEvntEnb is False.
            If (CmbBx_Cnfg_MdmSlct.SelectedIndex = 1) Then
                CmbBx_Cnfg_MdmBaud.SelectedIndex = 5                    ' Set status for Serial Modem //115200 Baud//
                CmbBx_Cnfg_MdmBaud.Select()
                CmbBx_Cnfg_MdmBaud.Enabled = False
            Else
                CmbBx_Cnfg_MdmBaud.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enable buttons for reset counters on the Counter page
    ''' </summary>
    ''' <param name="sts">Status of enabling</param>
    ''' <remarks></remarks>
    Public Sub SetClrCntrsRstBtn(ByVal sts As Boolean)
        ' General Counters
        Btn_Rst_GenRun.Enabled = sts
        Btn_Rst_GenCrnk.Enabled = sts
        Btn_Rst_AllCntrs.Enabled = sts
        Btn_Rst_GenkW.Enabled = sts
        Btn_Rst_GenkVArI.Enabled = sts
        Btn_Rst_GenkVArC.Enabled = sts

        btn_EngineRunHours_write.Enabled = sts

        ' The engine service buttons follow CntrsEngSrvVisual only when enabling, and index 2
        ' drives Btn_Rst_EngHrs3. Disabling turns all three off regardless of CntrsEngSrvVisual.
        If (sts = True) Then                                             ' Enable Reset buttons for Engine Service
            If (CntrsEngSrvVisual(0) = True) Then
                Btn_Rst_EngSrv1.Enabled = True
            Else
                Btn_Rst_EngSrv1.Enabled = False
            End If

            If (CntrsEngSrvVisual(1) = True) Then
                Btn_Rst_EngSrv2.Enabled = True
            Else
                Btn_Rst_EngSrv2.Enabled = False
            End If

            If (CntrsEngSrvVisual(2) = True) Then
                Btn_Rst_EngHrs3.Enabled = True
            Else
                Btn_Rst_EngHrs3.Enabled = False
            End If

        Else        ' Disable reset buttons for Engine Service
            Btn_Rst_EngSrv1.Enabled = False
            Btn_Rst_EngSrv2.Enabled = False
            Btn_Rst_EngHrs3.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Reset all conters on the D510
    ''' </summary>
    ''' <param name="CntrIx">Counter index</param>
    ''' <remarks></remarks>
    Private Sub CountersReset(ByVal CntrIx As Integer)
        Dim MsgStr As String
        Dim RstCode As UShort
        Dim Ans As Boolean

        Try
            MsgStr = Nothing
            RstCode = 0

            ' Each code is a single bit. 511 sets all nine bits from 0x0001 to 0x0100, including
            ' 0x0004, which no single case here sends. A CntrIx with no case leaves MsgStr as
            ' Nothing and RstCode as 0, yet the box is still shown and OK sends 0.
            Select Case (CntrIx)

                Case 1                          ' RUN Hour couner reset
                    MsgStr = languageDict("Msg1CntrRst")
                    RstCode = 1                                         '0x0001

                Case 2                          ' Crank counter reset
                    MsgStr = languageDict("Msg2CntrRst")
                    RstCode = 2                                         '0x0002

                Case 4                          ' Kilo Watt Hour counter reset
                    MsgStr = languageDict("Msg4CntrRst")
                    RstCode = 64                                        '0x0040 - SavedCommand

                Case 5                          ' kVAr Capacitive Hours counter
                    MsgStr = languageDict("Msg5CntrRst")
                    RstCode = 128                                       '0x0080

                Case 6                          ' kVAr Inductive common Hours counter
                    MsgStr = languageDict("Msg6CntrRst")
                    RstCode = 256                                       '0x0100

                Case 7                          ' Total number of actions counter
                    MsgStr = languageDict("Msg7CntrRst")
                    RstCode = 8                                         '0x0008

                Case 9                          ' Total number of mains failures
                    MsgStr = languageDict("Msg9CntrRst")
                    RstCode = 16                                        '0x0010

                Case 11                         '  Total number of batt fail
                    MsgStr = languageDict("Msg11CntrRst")
                    RstCode = 32                                        '0x0020

                Case 13                         '  Reset All coutners
                    MsgStr = languageDict("Msg13CntrRst")
                    RstCode = 511                                       '0x01FF

            End Select

            ' OR-ing Critical (16) and Question (32) gives 48, the same value as Exclamation. Only
            ' OK leads to a reset, while Cancel or closing the box sends nothing.
            Ans = MsgBox(MsgStr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical _
                                 Or MsgBoxStyle.Question, languageDict("CounterReset") + "!") = MsgBoxResult.Ok

            If (Ans = True) Then
                ResetDevCounters(RstCode)
            End If

        Catch ex As Exception
            Ans = False

            If (Ans) Then
                MsgBox("CountersReset() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Enabling User page Combo boxes with status value
    ''' </summary>
    ''' <param name="sts">True / False </param>
    ''' <remarks></remarks>
    Public Sub EnbDisUsrPgCmbBx(ByVal sts As Boolean)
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
    ''' Set the Label Shadow variables Index value for the learned combo box Indexing in IO Section , 
    ''' to make all display values in FrmtLblIx.
    ''' Look-out, that exist Yellow note relation.
    ''' </summary>
    ''' <param name="SdwIx">Index value of whitch combo box Indexing in IO Section we seting  </param>
    ''' <param name="CmbBxIx">Index value of whitch item is selected on the combo box </param>
    ''' <remarks></remarks>
    Public Sub SetUsrPgSdwLblIx(ByVal SdwIx As Integer, ByVal CmbBxIx As Integer)
        ' An SdwIx outside UsrPgSdwLblIx raises an exception that is caught with no message shown.
        Try
            ' The combo index maps to a shadow label index as follows: 0..51 stay unchanged,
            ' 52..55 become 54..57, 56..60 become 77..81, 61..65 become 91..95, and anything above
            ' 65 becomes -1. A negative CmbBxIx falls into the first branch and is stored as it
            ' is.
            If (CmbBxIx <= 51) Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx
            Else
                If ((CmbBxIx >= 52) And (CmbBxIx <= 55)) Then
                    UsrPgSdwLblIx(SdwIx) = CmbBxIx + 2

                ElseIf ((CmbBxIx >= 56) And (CmbBxIx <= 60)) Then
                    UsrPgSdwLblIx(SdwIx) = CmbBxIx + 21

                ElseIf (CmbBxIx = 61) Then                                          '   G691
                    UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
                ElseIf (CmbBxIx = 62) Then                                          '   VMN1
                    UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
                ElseIf (CmbBxIx = 63) Then                                          '   IMN1
                    UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
                ElseIf (CmbBxIx = 64) Then                                          '   A8L
                    UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
                ElseIf (CmbBxIx = 65) Then                                          '   AGCB
                    UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
                Else
                    UsrPgSdwLblIx(SdwIx) = -1
                End If
            End If

        Catch ex As Exception
            If (False) Then
                MsgBox("SetUsrPgSdwLblIx() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Private Sub SetLedStatus()
        Dim i As Integer
        Dim j As Integer
        ' Any exception, such as DevLedBytSts having fewer than 4 entries or DevLedSts fewer than
        ' 32, is swallowed and the buttons are not refreshed.
        Try
            For i = 0 To 3 Step 1
                For j = 0 To 7 Step 1
                    ' Each DevLedBytSts entry packs eight LEDs at two bits each, lowest bits
                    ' first, so j = 7 reads bits 14 and 15. For example, entry 0 holding &H0C00
                    ' gives LED 5 the state 3 and leaves LEDs 0..7 otherwise at 0. Indices run
                    ' 0..31.
                    DevLedSts(((i * 8) + j)) = ((DevLedBytSts(i) >> (2 * j)) And &H3)
                Next
            Next
            RefreshD500KBLeds()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RefreshD500KBLeds()
        ' The Man button is disabled on every refresh, and its image is set again from LED 15 just
        ' below.
        If (Btn_Pnl_Man.Enabled) Then
            Btn_Pnl_Man.Enabled = False
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)
        End If
        ' A LED state is two bits (0..3). Any nonzero state shows image 2, and zero shows image 0.
        If (DevLedSts(15) = 0) Then
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)
        Else
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2)
        End If

        If (DevLedSts(8) = 0) Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If

        If (DevLedSts(9) = 0) Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If

        If (DevLedSts(10) = 0) Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If

        If (DevLedSts(11) = 0) Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If

        ' LED 14 takes priority. While it is nonzero, image 4 is shown whatever LED 12 holds.
        If (DevLedSts(14) <> 0) Then            'F = Green
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        ElseIf (DevLedSts(12) = 0) Then         'N = Black , _/_ = Red
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
        Else
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
        End If

        If (DevLedSts(7) = 0) Then              'N = Black , _/_ = Red
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If
        ' SetCntctrD500 runs only after all button images are set.
        SetCntctrD500()
    End Sub
End Class
End Namespace
