Imports System.IO.Ports
Imports D9001D.MainControlModule
Imports D9001D.MBFlagBit

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

#Region "---------------------[Comm Project Methods]------------------------"

    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)

        Dim NomVlt As Decimal() = NomValSet(0) 'Get voltages data
        Dim NomFrq As Decimal() = NomValSet(1) 'Get frequencies data
        Dim NomCur As Decimal() = NomValSet(2) 'Get currents data

        Dim vMainsFrq As Decimal = NomVlt(1) 'Set Mains nominal frequency
        Dim vGenFrq As Decimal = NomFrq(1) 'Set Genset nominal frequency
        Dim vMainsCrnt As Decimal = NomCur(1) 'Set Mains nominal current

        Dim RslLbl As Decimal

        Select Case RowIx

            Case 0

                'Frequency LowLimit
                RslLbl = vMainsFrq + (vMainsFrq * NumUpDwn_Cnfg_FrqLLim.Value / 100) 'Calculate set value
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", RslLbl) 'Display result

                RslLbl = vGenFrq + (vGenFrq * NumUpDwn_Cnfg_FrqLLim.Value / 100) 'Calculate set value
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", RslLbl) 'Display result

                RslLbl = vMainsCrnt + (vMainsCrnt * NumUpDwn_Cnfg_FrqLLim.Value / 100) 'Calculate set value
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", RslLbl) 'Display result

            Case 1

                'Frequency HighLimit
                RslLbl = vMainsFrq + (vMainsFrq * NumUpDwn_Cnfg_FrqHLim.Value / 100) 'Calculate set value
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", RslLbl) 'Display result

                RslLbl = vGenFrq + (vGenFrq * NumUpDwn_Cnfg_FrqHLim.Value / 100) 'Calculate set value
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", RslLbl) 'Display result

                RslLbl = vMainsCrnt + (vMainsCrnt * NumUpDwn_Cnfg_FrqHLim.Value / 100) 'Calculate set value
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", RslLbl) 'Display result

            ' RowIx 255 refreshes both limits. Values other than 0, 1 and 255 change nothing.
            Case 255

                'Frequency LowLimit
                RslLbl = vMainsFrq + (vMainsFrq * NumUpDwn_Cnfg_FrqLLim.Value / 100) 'Calculate set value
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", RslLbl) 'Display result

                RslLbl = vGenFrq + (vGenFrq * NumUpDwn_Cnfg_FrqLLim.Value / 100) 'Calculate set value
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", RslLbl) 'Display result

                RslLbl = vMainsCrnt + (vMainsCrnt * NumUpDwn_Cnfg_FrqLLim.Value / 100) 'Calculate set value
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", RslLbl) 'Display result

                'Frequency HighLimit
                RslLbl = vMainsFrq + (vMainsFrq * NumUpDwn_Cnfg_FrqHLim.Value / 100) 'Calculate set value
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", RslLbl) 'Display result

                RslLbl = vGenFrq + (vGenFrq * NumUpDwn_Cnfg_FrqHLim.Value / 100) 'Calculate set value
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", RslLbl) 'Display result

                RslLbl = vMainsCrnt + (vMainsCrnt * NumUpDwn_Cnfg_FrqHLim.Value / 100) 'Calculate set value
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", RslLbl) 'Display result

        End Select

    End Sub

    Private Sub ExrcsWeekEnable(ByVal Enbl As Boolean)

        CmbBx_Cnfg_MdExrWk1.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk2.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk3.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk4.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk5.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk6.Enabled = Enbl
        CmbBx_Cnfg_MdExrWk7.Enabled = Enbl

    End Sub

    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)

        ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl

        'Period
        CmbBx_Cnfg_MdExrPrd.Enabled = Enbl

        'Week controls
        If (Enbl And CmbBx_Cnfg_MdExrPrd.SelectedIndex > 0) Or (Enbl = False) Then

            CmbBx_Cnfg_MdExrWk1.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk2.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk3.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk4.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk5.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk6.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk7.Enabled = Enbl

        End If

        'Days controls
        CmbBx_Cnfg_MdExrDay1.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay2.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay3.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay4.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay5.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay6.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay7.Enabled = Enbl

        'Start time controls
        DtTmPckr_ExrStrTm1.Enabled = Enbl
        DtTmPckr_ExrStrTm2.Enabled = Enbl
        DtTmPckr_ExrStrTm3.Enabled = Enbl
        DtTmPckr_ExrStrTm4.Enabled = Enbl
        DtTmPckr_ExrStrTm5.Enabled = Enbl
        DtTmPckr_ExrStrTm6.Enabled = Enbl
        DtTmPckr_ExrStrTm7.Enabled = Enbl

        'End time controls
        DtTmPckr_ExrDrtTm1.Enabled = Enbl
        DtTmPckr_ExrDrtTm2.Enabled = Enbl
        DtTmPckr_ExrDrtTm3.Enabled = Enbl
        DtTmPckr_ExrDrtTm4.Enabled = Enbl
        DtTmPckr_ExrDrtTm5.Enabled = Enbl
        DtTmPckr_ExrDrtTm6.Enabled = Enbl
        DtTmPckr_ExrDrtTm7.Enabled = Enbl

    End Sub

#End Region

    ''' Handles Enable/Disable checkbox changed in IExr page.
    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged

        ' While AllEvntEnb is False, changes to the checkbox do not touch the page controls.
        If AllEvntEnb Then

            If ChckBx_Cnfg_MdExrEnb.Checked Then
                ExrcsPageGrpBxEnable(True)
            Else
                ExrcsPageGrpBxEnable(False)
            End If

        End If

    End Sub

    Private Sub LoadBckgrndPic()

        Dim BckPic As Image = Nothing

        If DeviceType = 1 Then
            BckPic = My.Resources.D700a
        ElseIf DeviceType = 2 Then
            BckPic = My.Resources.D500a
        End If

    End Sub

    Private Sub SetPageForDevice()

        Dim rv As Boolean

        Try

            Select Case DeviceType

                Case 1
                    rv = True
                Case 2
                    rv = False
                Case Else
                    rv = False

            End Select

        Catch ex As Exception
            If False Then MsgBox(" SetPageForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' Sets the value for the progress bar.
    ''' <param name="sts">True - make the progress bar visible, false - hide the progress bar</param>
    ''' <param name="RegCnt">Number of registers to read/write</param>
    ''' <param name="BlckCnt">Number of read write blocks</param>
    ''' <param name="Cfc">Correction factor dependent on current refresh mode</param>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, _
                              Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, _
                              Optional ByVal RdWr As Integer = 0)

        Dim PrgrsBrMaxValue As Integer
        Dim RegsInFullMsg As Integer

        ' The progress bar maximum is a count of transfer steps. PrgrsBarCnt is reset here so the
        ' bar counts up from 0.
        If sts Then

            Select Case ConnectType

                Case 0, 1

                    ' Connection types 0 and 1 advance once per block, scaled by Cfc.
                    PrgrsBrMaxValue = BlckCnt * Cfc

                Case 2

                    RegsInFullMsg = RegCnt * BlckCnt

                    ' USB packets carry 28 registers when reading and 26 when writing. The shared
                    ' UsbMaxDataSize is set as a side effect.
                    If RdWr = 0 Then UsbMaxDataSize = 28 Else UsbMaxDataSize = 26

                    ' A transfer that fits in one packet leaves the maximum at 0, and so does an
                    ' unlisted ConnectType.
                    If RegsInFullMsg > UsbMaxDataSize Then

                        ' The packet count must stay below 256, or CByte throws OverflowException.
                        ' For example, RegCnt = 4 and BlckCnt = 14 read 56 registers, which gives
                        ' 56 \ 28 = 2 packets, so the maximum is 2 * Cfc.
                        PrgrsBrMaxValue = CByte(RegsInFullMsg \ UsbMaxDataSize) * Cfc
                        If (RegsInFullMsg Mod UsbMaxDataSize) > 0 Then PrgrsBrMaxValue = CByte((RegsInFullMsg \ UsbMaxDataSize) + 1) * Cfc

                    End If

                Case Else

            End Select

            PrgrsBarCnt = 0
            TlStrpPrgrssBr.Maximum = PrgrsBrMaxValue
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True

        Else

            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0

        End If

    End Sub

    Private Sub SetDeviceBootMode()

        Dim rv As DialogResult
        Dim MsgBxStr As String = ""

        MsgBxStr = languageDict("Msg1") & vbCrLf
        MsgBxStr = MsgBxStr & languageDict("Msg2") & vbCrLf
        MsgBxStr = MsgBxStr & languageDict("Msg3") & vbCrLf
        MsgBxStr = MsgBxStr & languageDict("Msg4") & vbCrLf
        MsgBxStr = MsgBxStr & languageDict("Msg5") & vbCrLf

        rv = MessageBox.Show(MsgBxStr, languageDict("Warning") & "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

        ' The boot command is sent only after an explicit OK on the warning.
        If rv = Windows.Forms.DialogResult.OK Then

            SendBootCommand()

            ' Scanning stops only when the USB write succeeded. A failed send leaves
            ' ScanModeActive unchanged.
            If UsbBufWrSucces Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If

        End If

    End Sub

    ''' Handles Set device boot mode button click.
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click

        ' This only queues request type 10 with a fast response; nothing is sent from this
        ' handler.
        If AllEvntEnb Then
            RequestType = 10 'Set boot mode
            RequestPending = True 'New request true
            FastRqstRspns = True 'Response to this request will be immediately after sending
        End If

    End Sub

    ''' Handles selection change of a connection type.
    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged

        If AllEvntEnb Then

            ' Connection index 1 forces baud index 5 and locks the box. Other selections unlock it
            ' but keep whatever baud is selected.
            If CmbBx_Cnfg_MdmSlct.SelectedIndex = 1 Then
                CmbBx_Cnfg_MdmBaud.SelectedIndex = 5
                CmbBx_Cnfg_MdmBaud.Select()
                CmbBx_Cnfg_MdmBaud.Enabled = False
            Else
                CmbBx_Cnfg_MdmBaud.Enabled = True
            End If

        End If

    End Sub

#Region "---------------[Counters reset]------------------"

    ''' Enables/Disables the reset counter buttons.
    ''' <param>True - Enable, false - disable.</param>
    Public Sub SetClrCntrsRstBtn(ByVal sts As Boolean)

        Btn_Rst_GenRun.Enabled = sts 'Genset Run
        Btn_Rst_GenCrnk.Enabled = sts 'Genset Crank Attempts
        Btn_Rst_AllCntrs.Enabled = sts 'All Counters
        Btn_Rst_GenkW.Enabled = sts 'Energy KW
        Btn_Rst_GenkVArI.Enabled = sts 'Energy kVArh Ind
        Btn_Rst_GenkVArC.Enabled = sts 'Energy kVArh Cap

        btn_EngineRunHours_write.Enabled = sts

        ' Service reset buttons are enabled only when the matching CntrsEngSrvVisual flag is set.
        ' Disabling clears all three whatever the flags say.
        If sts Then

            'Enable needed reset buttons
            If CntrsEngSrvVisual(0) Then
                Btn_Rst_EngSrv1.Enabled = True
            Else
                Btn_Rst_EngSrv1.Enabled = False
            End If
            If CntrsEngSrvVisual(1) Then
                Btn_Rst_EngSrv2.Enabled = True
            Else
                Btn_Rst_EngSrv2.Enabled = False
            End If
            If CntrsEngSrvVisual(2) Then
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

    ''' Calls reset counters method with the returned reset value.
    Private Sub CountersReset(ByVal CntrIx As Integer)

        Dim rv As Boolean
        Dim RstVal As UShort
        Dim ReStr As String

        Try

            ReStr = Nothing
            RstVal = 0

            ' RstVal is a bit mask with one bit per counter. An index not listed leaves ReStr as
            ' Nothing and RstVal as 0.
            Select Case CntrIx

                Case 1
                    ReStr = languageDict("Msg1CntrRst")
                    RstVal = 1
                Case 2
                    ReStr = languageDict("Msg2CntrRst")
                    RstVal = 2
                Case 4
                    ReStr = languageDict("Msg4CntrRst")
                    RstVal = &H40
                Case 5
                    ReStr = languageDict("Msg5CntrRst")
                    RstVal = &H80
                Case 6
                    ReStr = languageDict("Msg6CntrRst")
                    RstVal = &H100
                Case 7
                    ReStr = languageDict("Msg7CntrRst")
                    RstVal = 8
                Case 9
                    ReStr = languageDict("Msg9CntrRst")
                    RstVal = &H10
                Case 11
                    ReStr = languageDict("Msg11CntrRst")
                    RstVal = &H20
                Case 13
                    ReStr = languageDict("Msg13CntrRst")
                    ' &H1FF sets bits 0 to 8, which covers every single-counter bit used above.
                    RstVal = &H1FF
            End Select

            rv = MsgBox(ReStr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, languageDict("CounterReset") & "!") = MsgBoxResult.Ok

            ' The device is written only after the user confirms with OK.
            If rv Then ResetDevCounters(RstVal)

        Catch ex As Exception
            rv = False
            If rv Then MsgBox("CountersReset() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region

    ''' Enables/Disables combobox control - User page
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

    ''' Sets label index in arrays for User window as combobox selection change.
    ''' <param name="SdwIx">Shadow array index</param>
    ''' <param name="CmbBxIx">Selected index from combobox</param>
    Public Sub SetUsrPgSdwLblIx(ByVal SdwIx As Integer, ByVal CmbBxIx As Integer)

        Try

            ' Maps the combobox index to a label index: 0-51 unchanged, 52-55 become 54-57, 56-60
            ' become 77-81, and 61-65 become 91-95. Anything else stores -1.
            If (CmbBxIx <= 51) Then
                ' A SelectedIndex of -1 (no selection) also lands here and stores -1.
                UsrPgSdwLblIx(SdwIx) = CmbBxIx
            ElseIf (CmbBxIx >= 52 And CmbBxIx <= 55) Then ' Mains
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 2
            ElseIf (CmbBxIx >= 56 And CmbBxIx <= 60) Then ' D700
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 21
            ElseIf (CmbBxIx = 61) Then ' Coolant temperature
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf (CmbBxIx = 62) Then ' Pressure
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf (CmbBxIx = 63) Then ' Normal Inlet
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf (CmbBxIx = 64) Then ' Low Inlet
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            ElseIf (CmbBxIx = 65) Then ' I,H/F
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30
            Else
                UsrPgSdwLblIx(SdwIx) = -1
            End If

        Catch ex As Exception
            If False Then MsgBox("SetUsrPgSdwLblIx() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#Region "---------------------[Pannel group - panel]--------------------"

    ''' Sets device group LEDs
    Private Sub SetLedStatus()

        Dim i, j As Integer

        Try

            For i = 0 To 3 'Prepare LED's array for D500 keyboard
                For j = 0 To 7
                    ' Each DevLedBytSts entry holds eight 2-bit fields, using shifts 0 to 14, so
                    ' 16 bits are read per entry. For example, entry 1 = &H000C gives DevLedSts(9)
                    ' = 3.
                    DevLedSts((i * 8) + j) = (DevLedBytSts(i) >> (2 * j)) And &H3
                Next
            Next

            'Refresh keyboard leds status
            If DeviceType = 1 Then
                RefreshD700KBLeds()
            Else
                RefreshD500KBLeds()
            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "---------------------[Keyboard - panel]--------------------"

    ''' Refresh status on the command buttons.
    Private Sub RefreshD500KBLeds()

        'Refresh test button status
        If DevLedSts(8) = 0 Then ''Is Off
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If

        'Refresh Run button status
        If DevLedSts(9) = 0 Then ''Is Off
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If

        'Refresh auto button status
        If DevLedSts(10) = 0 Then ''Is Off
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If

        'Refresh stop button status
        If DevLedSts(11) = 0 Then ''Is Off
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If

        'Refresh Mains clos\break button status
        If DevLedSts(14) <> 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4) 'FBack
        Else

            If DevLedSts(12) = 0 Then ' MCB is OFF
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If

        End If

        'Refresh Genset clos\break button status
        If DevLedSts(7) = 0 Then ''Is Off
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If

        'Refresh single line picture
        SetCntctrD500()

    End Sub

    ''' Sets single line picture
    Private Sub SetCntctrD500()

        ' The two contactor LEDs select the single-line picture. LED 1 alone gives image 1, LED 0
        ' alone gives image 2, both give 3, and neither gives 0.
        If (DevLedSts(1) = 0 And DevLedSts(0) = 0) Then 'Power flow 00
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf (DevLedSts(1) <> 0 And DevLedSts(0) = 0) Then 'Power flow 10
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf (DevLedSts(1) = 0 And DevLedSts(0) <> 0) Then 'Power flow 01
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf (DevLedSts(1) <> 0 And DevLedSts(0) <> 0) Then 'Power flow 11
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)

        End If

    End Sub

    ''' <summary>
    ''' Same images as the D500 refresh, but read from the D700 LED positions. Keep both index sets
    ''' in step with their device layouts.
    ''' </summary>
    Private Sub RefreshD700KBLeds()

        'Refresh test button status
        If DevLedSts(8) = 0 Then ''Is Off
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If

        'Refresh Run button status
        If DevLedSts(12) = 0 Then ''Is Off
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If

        'Refresh auto button status
        If DevLedSts(9) = 0 Then ''Is Off
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If

        'Refresh stop button status
        If DevLedSts(11) = 0 Then ''Is Off
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If

        'Refresh Mains clos\break button status
        If DevLedSts(20) <> 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4) 'FBack
        Else

            If DevLedSts(21) = 0 Then ' MCB is OFF
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If

        End If

        'Refresh Genset clos\break button status
        If DevLedSts(13) = 0 Then ''Is Off
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If

        'Refresh single line picture
        SetCntctrD700()

    End Sub

    Private Sub SetCntctrD700()

        'Refresh single line picture
        If (DevLedSts(23) = 0 And DevLedSts(14) = 0) Then 'Power flow 00
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf (DevLedSts(23) <> 0 And DevLedSts(14) = 0) Then 'Power flow 10
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf (DevLedSts(23) = 0 And DevLedSts(14) <> 0) Then 'Power flow 01
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf (DevLedSts(23) <> 0 And DevLedSts(14) <> 0) Then 'Power flow 11
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)

        End If

    End Sub

    ''' Sends simulate button for pannel write modes.
    ''' <param name="ButIx">Button index</param>
    ''' <remarks>The simulate button are prepared and sent for pannel write modes</remarks>
    Public Sub SendSimulateButton(ByVal ButIx As UShort)

        Try
            MBRegisterDataVar = ButIx
            ' The simulated button index is written to holding register &H2001.
            MBDtAddrVar = &H2001
            Glb_WriteSingleRegister()
            SimButEnb = True
        Catch ex As Exception
            ' The gate is reopened even on failure, so a later button press is not blocked
            ' forever.
            SimButEnb = True
        End Try

    End Sub

    ''' Prepare simulated button for pannel write modes.
    ''' <param name="ButIx">Button index</param>
    ''' <remarks>The simulate button are prepared and sent for pannel write modes. 
    ''' The button is sent from Main window through request type or a direct send depends on a type of the command.</remarks>
    Private Sub PrepareSimButton(ByVal ButIx As UShort)

        Try

            ' Button index 0 is ignored.
            If (ButIx > 0) Then

                'Disable further writing of a simulate button until current button is written
                SimButEnb = False

                'SimButton will be used after current button is written
                SimButton = ButIx

                'RequestType will initiate action to create array of registers for writing
                RequestType = 12
                RequestPending = True 'New request true
                FastRqstRspns = True 'Response to this request will be immediately after sending

            End If

        Catch ex As Exception
            SimButEnb = True
        End Try

    End Sub

#End Region

#Region "------------------[ButtonsImageInit - Panel]------------------------------"
    ''Initialize membrane's buttons
    Private Sub InitPnlButton()

        Try

            ' MyBtnImg must exist before the buttons are set up, because each button takes image
            ' index 0 (off) from its array.
            MyBtnImg = New DevBtnImg
            SetPnlButtonPro(Btn_Pnl_Test, MyBtnImg.TestBtnImg)
            SetPnlButtonPro(Btn_Pnl_Run, MyBtnImg.RunBtnImg)
            SetPnlButtonPro(Btn_Pnl_Auto, MyBtnImg.AutoBtnImg)
            SetPnlButtonPro(Btn_Pnl_Stop, MyBtnImg.StopBtnImg)
            SetPnlButtonPro(Btn_Pnl_Down, MyBtnImg.DownBtnImg)
            SetPnlButtonPro(Btn_Pnl_Left, MyBtnImg.MenuMnsBtnImg)
            SetPnlButtonPro(Btn_Pnl_Right, MyBtnImg.MenuPlsBtnImg)
            SetPnlButtonPro(Btn_Pnl_Up, MyBtnImg.UpBtnImg)
            SetPnlButtonPro(Btn_Pnl_MC, MyBtnImg.MCBBtnImg)
            SetPnlButtonPro(Btn_Pnl_GC, MyBtnImg.GCBBtnImg)
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
            PctrBx_SnglLine.BackgroundImageLayout = ImageLayout.Zoom

        Catch ex As Exception
            If False Then MsgBox("InitPnlButton() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    Private Sub SetPnlButtonPro(ByRef PnlBtn As Button, ByVal PnlBtnImg() As Bitmap)

        Try

            PnlBtn.Text = ""
            PnlBtn.FlatStyle = Windows.Forms.FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            ' Transparent hover and press colours stop the flat button from painting over its
            ' background image.
            PnlBtn.FlatAppearance.MouseDownBackColor = Color.Transparent
            PnlBtn.FlatAppearance.MouseOverBackColor = Color.Transparent
            PnlBtn.BackgroundImage = PnlBtnImg(0)
            PnlBtn.BackgroundImageLayout = ImageLayout.Zoom

        Catch ex As Exception
            If False Then MsgBox("SetPnlButtonPro() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region

#Region "------------------[LCD - Panel]------------------------------"

    ''' <summary>
    ''' Redraws the 128x64 LCD mirror from MBRdRegBuf, which must hold at least 512 registers: 8
    ''' horizontal bands of 64 registers each.
    ''' </summary>
    Private Sub DrawLcdPic()

        Dim RgstrIx As Integer
        Dim BytIx As Integer
        Dim Val1, Val2 As Byte
        Dim BitPos As Integer
        Dim dX, dY As Integer

        ' The old bitmap is disposed before it is replaced, so each refresh does not leak a GDI
        ' bitmap.
        If Not MyLcdBitmap Is Nothing Then
            MyLcdBitmap.Dispose()
        End If

        MyLcdBitmap = New Bitmap(128, 64)

        For RgstrIx = 0 To 7

            For BytIx = 0 To 63

                ' Each register carries two screen columns: the low byte is the even column and
                ' the high byte is the odd column.
                Val1 = MBRdRegBuf((RgstrIx * 64) + BytIx) And &HFF
                Val2 = (MBRdRegBuf((RgstrIx * 64) + BytIx) >> 8) And &HFF

                For BitPos = 0 To 7

                    ' Each byte is an 8-pixel vertical strip, and band 0 sits at the bottom. For
                    ' example, RgstrIx = 1 and BitPos = 2 give dY = 63 - 8 - 2 = 53, and BytIx =
                    ' 10 gives dX = 20 and 21.
                    dY = 63 - (8 * RgstrIx) - BitPos
                    dX = 2 * BytIx

                    ' Math.Pow(2, 7) = 128 is the largest mask, so the conversion to Byte cannot
                    ' overflow.
                    If (Val1 And CType(Math.Pow(2, BitPos), Byte)) Then
                        MyLcdBitmap.SetPixel(dX, dY, Color.Navy)
                    End If

                    If (Val2 And CType(Math.Pow(2, BitPos), Byte)) Then
                        MyLcdBitmap.SetPixel(dX + 1, dY, Color.Navy)
                    End If

                Next

            Next

        Next

        PctrBx_Lcd.Image = MyLcdBitmap

    End Sub

#End Region

End Class
End Namespace
