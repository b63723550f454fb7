' Keeps parts of the main configuration form in step with the connected device and its live
' status. It turns nominal values and percentage offsets into frequency-limit labels, and enables
' or disables groups of controls on the exercise, sound, counter-reset and user-page screens. It
' also sizes the status-bar progress bar for a transfer. Device actions are either sent at once
' (the boot command, a simulated button write) or left for the code that reads RequestType,
' RequestPending and FastRqstRspns. SetLedStatus unpacks DevLedBytSts into DevLedSts, and the
' refresh routines map fixed indices of it onto panel button images and the single-line diagram.
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.Management
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Computes absolute frequency limits as nominal + nominal * percent / 100, using element 1 of
    ''' NomValSet rows 0, 1 and 2 and the low or high limit spin box. If element 1 holds 50 and the
    ''' low limit is -10, the label shows 50 + (-500 / 100) = 45.0. RowIx 0 updates only the low
    ''' labels, 1 only the high labels, and 255 updates both; any other value changes nothing.
    ''' </summary>
    Private Sub MainsFrqLimLblSet(ByVal RowIx As Integer)
        Dim SetVal_50Hz As Decimal() = NomValSet(0)
        Dim SetVal_60Hz As Decimal() = NomValSet(1)
        Dim SetVal_400Hz As Decimal() = NomValSet(2)

        ' GetValue returns Object, so each value reaches Decimal through implicit conversion.
        Dim val50Hz As Decimal = SetVal_50Hz.GetValue(1)
        Dim val60Hz As Decimal = SetVal_60Hz.GetValue(1)
        Dim val400Hz As Decimal = SetVal_400Hz.GetValue(1)

        Dim calLimitLablVal As Decimal = 0

        Select Case RowIx
            Case 0
                calLimitLablVal = val50Hz + ((val50Hz * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                ' The "0.0" format rounds to one decimal place, so 60.06 is shown as 60.1.
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", calLimitLablVal)
                calLimitLablVal = val60Hz + ((val60Hz * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", calLimitLablVal)
                calLimitLablVal = val400Hz + ((val400Hz * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", calLimitLablVal)

            Case 1
                calLimitLablVal = val50Hz + ((val50Hz * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", calLimitLablVal)
                calLimitLablVal = val60Hz + ((val60Hz * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", calLimitLablVal)
                calLimitLablVal = val400Hz + ((val400Hz * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", calLimitLablVal)

            Case 255
                calLimitLablVal = val50Hz + ((val50Hz * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val.Text = String.Format("{0:0.0}", calLimitLablVal)
                calLimitLablVal = val60Hz + ((val60Hz * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val1.Text = String.Format("{0:0.0}", calLimitLablVal)
                calLimitLablVal = val400Hz + ((val400Hz * NumUpDwn_Cnfg_FrqLLim.Value) / 100)
                Lbl_Cnfg_FrqLLim_Val2.Text = String.Format("{0:0.0}", calLimitLablVal)

                calLimitLablVal = val50Hz + ((val50Hz * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val.Text = String.Format("{0:0.0}", calLimitLablVal)
                calLimitLablVal = val60Hz + ((val60Hz * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val1.Text = String.Format("{0:0.0}", calLimitLablVal)
                calLimitLablVal = val400Hz + ((val400Hz * NumUpDwn_Cnfg_FrqHLim.Value) / 100)
                Lbl_Cnfg_FrqHLim_Val2.Text = String.Format("{0:0.0}", calLimitLablVal)
        End Select
    End Sub
    ''' <summary>
    ''' Switches all seven week combo boxes together and touches no other control.
    ''' </summary>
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
    ''' Switches the exercise schedule controls as a group. The option check box, the period box,
    ''' the day boxes and the start and duration pickers always follow Enbl. The week boxes follow a
    ''' special rule described below.
    ''' </summary>
    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)

        ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl
        CmbBx_Cnfg_MdExrPrd.Enabled = Enbl

        ' Disabling always clears the week boxes. Enabling turns them on only when a period past
        ' index 0 is selected; with index 0 they keep whatever state they already had.
        If (Enbl And CmbBx_Cnfg_MdExrPrd.SelectedIndex > 0) Or (Not Enbl) Then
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
    ''' Does nothing while AllEvntEnb is False; otherwise the whole exercise group mirrors the check
    ''' box.
    ''' </summary>
    Private Sub ChckBx_Cnfg_MdExrEnb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_MdExrEnb.CheckedChanged

        If MBVariable.AllEvntEnb = True Then
            If ChckBx_Cnfg_MdExrEnb.Checked = True Then
                ExrcsPageGrpBxEnable(True)
            Else
                ExrcsPageGrpBxEnable(False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' DeviceType 1 and 2 pick different image resources; any other type leaves imgFl1 as Nothing.
    ''' </summary>
    Private Sub LoadBckgrndPic()

        Dim imgFl1 As Image

        imgFl1 = Nothing

        If DeviceType = 1 Then
            imgFl1 = My.Resources.D700a
        ElseIf DeviceType = 2 Then
            imgFl1 = My.Resources.D500a
        End If

    End Sub
    ''' <summary>
    ''' Only DeviceType 1 gives PageIx = True, so the extra sound groups are enabled for that type
    ''' alone. The three steps run in order, and an exception in one skips the steps after it.
    ''' </summary>
    Private Sub SetPageForDevice()
        Try

            Dim PageIx As Boolean

            Select Case DeviceType
                Case 1
                    PageIx = True


                Case 2
                    PageIx = False


                Case Else
                    PageIx = False


            End Select

            IOScdSetForDevice()

            SndPageEnblForDevice(PageIx)

            ' Page synchronization is driven by DevTypInfo(0), not by DeviceType.
            SynchronizationPagesEnabledByDeviceType(DevTypInfo(0))

        Catch ex As Exception
            If False Then
                MsgBox(" SetPageForDevice()  : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Enables or disables sound groups 5 to 8 on the type, alarm, Str and alarm-level pages
    ''' together, so these four pages never disagree.
    ''' </summary>
    Private Sub SndPageEnblForDevice(ByVal Sts As Boolean)
        Try
            GrpBx_Typ_Snd5.Enabled = Sts
            GrpBx_Typ_Snd6.Enabled = Sts
            GrpBx_Typ_Snd7.Enabled = Sts
            GrpBx_Typ_Snd8.Enabled = Sts

            GrpBx_Alrm_Snd5.Enabled = Sts
            GrpBx_Alrm_Snd6.Enabled = Sts
            GrpBx_Alrm_Snd7.Enabled = Sts
            GrpBx_Alrm_Snd8.Enabled = Sts

            GrpBx_Str_Snd5.Enabled = Sts
            GrpBx_Str_Snd6.Enabled = Sts
            GrpBx_Str_Snd7.Enabled = Sts
            GrpBx_Str_Snd8.Enabled = Sts

            GrpBx_AlrmLvl_Snd5.Enabled = Sts
            GrpBx_AlrmLvl_Snd6.Enabled = Sts
            GrpBx_AlrmLvl_Snd7.Enabled = Sts
            GrpBx_AlrmLvl_Snd8.Enabled = Sts

        Catch ex As Exception
            If False Then
                MsgBox(" SndPageEnblForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Sets the progress bar maximum to the number of transfer steps expected. ConnectType 0 and 1
    ''' count BlckCnt * Cfc. ConnectType 2 divides the RegCnt * BlckCnt total into payloads. Any
    ''' other ConnectType, or a ConnectType 2 total that fits in one payload, leaves the maximum at
    ''' 0. Passing sts False hides the bar and zeroes it.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)

        Dim RegByteTtlLnth As Integer
        Dim TtlSndLen As Integer

        If sts = True Then

            Select Case ConnectType
                Case 0
                    TtlSndLen = BlckCnt * Cfc
                Case 1
                    TtlSndLen = BlckCnt * Cfc
                Case 2

                    RegByteTtlLnth = RegCnt * BlckCnt
                    If RdWr = 0 Then
                        ' UsbMaxDataSize is a field, not a local, so the size chosen here (28 for
                        ' reads, 26 for writes) stays set after the call.
                        UsbMaxDataSize = 28
                    Else
                        UsbMaxDataSize = 26
                    End If
                    If RegByteTtlLnth > UsbMaxDataSize Then
                        ' With defaults and RdWr = 1, 2048 \ 26 = 78 and 2048 Mod 26 = 20, so the
                        ' count becomes 79 * Cfc. CByte accepts only quotients from 0 to 255; a
                        ' larger one raises OverflowException, which nothing here catches.
                        TtlSndLen = CByte(RegByteTtlLnth \ UsbMaxDataSize) * Cfc
                        ' A leftover partial payload adds one to the count, (quotient + 1) * Cfc.
                        ' With the defaults, 2048 Mod 28 = 4, so the maximum becomes 74 * Cfc.
                        If RegByteTtlLnth Mod UsbMaxDataSize > 0 Then
                            TtlSndLen = CByte((RegByteTtlLnth \ UsbMaxDataSize) + 1) * Cfc
                        End If
                    End If
                Case Else

            End Select


            ' Restarts the shared step counter so progress for the new transfer is counted from
            ' zero.
            PrgrsBarCnt = 0

            ' Maximum is set before Value, so Value = 0 is always within range, even when the
            ' maximum is 0.
            TlStrpPrgrssBr.Maximum = TtlSndLen
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True
        Else
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Builds a five-line localized warning, each line ending in CR LF. If the user confirms, it
    ''' sends the boot command and reports the result from UsbBufWrSucces. ScanModeActive is cleared
    ''' only when the write succeeded; Cancel does nothing.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim msg As String
        msg = ""
        msg = languageDict!Msg1 & Chr(13) + Chr(10)
        msg = msg & languageDict!Msg2 & Chr(13) + Chr(10)
        msg = msg & languageDict!Msg3 & Chr(13) + Chr(10)
        msg = msg & languageDict!Msg4 & Chr(13) + Chr(10)
        msg = msg & languageDict!Msg5 & Chr(13) + Chr(10)
        If MessageBox.Show(msg, languageDict!Warning + "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            SendBootCommand()
            If UsbBufWrSucces = True Then
                TlStrpLbl1_DataSts.Text = languageDict!SentBootCmd
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict!NotSentBootCmd
            End If


        End If
    End Sub
    ''' <summary>
    ''' Works like SetDeviceBootMode but uses a fixed English prompt, and Cancel closes the form, so
    ''' the user cannot go on without sending the boot command.
    ''' </summary>
    Private Sub SetDeviceBootModeForFakeDevices()
        Dim msg As String
        msg = ""
        msg = "If you want to use application, you have to update firmware of connected device ..."
        If MessageBox.Show(msg, languageDict!Warning + "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            SendBootCommand()
            If UsbBufWrSucces = True Then
                TlStrpLbl1_DataSts.Text = languageDict!SentBootCmd
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict!NotSentBootCmd
            End If
        Else
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Sends nothing itself. It sets request type 10 with the pending and fast-response flags,
    ''' leaving the send to the code that reads them.
    ''' </summary>
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        If MBVariable.AllEvntEnb = True Then

            RequestType = 10
            RequestPending = True
            MBVariable.FastRqstRspns = True

        End If
    End Sub
    ''' <summary>
    ''' Modem selection 1 forces baud index 5 and locks the baud box. Any other selection unlocks it
    ''' but keeps the current baud choice.
    ''' </summary>
    Private Sub CmbBx_Cnfg_MdmSlct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_MdmSlct.SelectedIndexChanged
        If MBVariable.AllEvntEnb = True Then
            If CmbBx_Cnfg_MdmSlct.SelectedIndex = 1 Then

                CmbBx_Cnfg_MdmBaud.SelectedIndex = 5
                CmbBx_Cnfg_MdmBaud.Select()
                CmbBx_Cnfg_MdmBaud.Enabled = False



            Else
                CmbBx_Cnfg_MdmBaud.Enabled = True

            End If
        End If

    End Sub
    ''' <summary>
    ''' The general reset and run-hours write buttons follow sts directly. The three engine service
    ''' buttons also need their flag in CntrsEngSrvVisual(0), (1) or (2), and passing sts False
    ''' disables all three regardless.
    ''' </summary>
    Public Sub SetClrCntrsRstBtn(ByVal sts As Boolean)
        Btn_Rst_GenRun.Enabled = sts
        Btn_Rst_GenCrnk.Enabled = sts
        Btn_Rst_AllCntrs.Enabled = sts
        Btn_Rst_GenkW.Enabled = sts
        Btn_Rst_GenkVArI.Enabled = sts
        Btn_Rst_GenkVArC.Enabled = sts
        btn_EngineRunHours_write.Enabled = sts


        If sts = True Then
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
    ''' <summary>
    ''' Maps a counter index to a prompt and a selector code for ResetDevCounters, which runs only
    ''' after OK. The codes are 1, 2, 64, 128, 256, 8, 16 and 32. Index 13 sends 511, the sum of
    ''' bits 1 through 256. An unlisted index, such as 3 or 8, keeps msg as Nothing and sel 0, so an
    ''' empty prompt appears and confirming sends 0.
    ''' </summary>
    Private Sub CountersReset(ByVal CntrIx As Integer)
        Dim msg As String
        Dim sel As UInt16

        Try
            msg = Nothing
            sel = 0

            Select Case CntrIx
                Case 1
                    msg = languageDict!Msg1CntrRst '"Generators Run Hours"
                    sel = 1

                Case 2
                    msg = languageDict!Msg2CntrRst    '"Generators Crank"
                    sel = 2

                Case 4
                    msg = languageDict!Msg4CntrRst '"Generators Total kW h"
                    sel = 64

                Case 5
                    msg = languageDict!Msg5CntrRst '"Generator Total kVArh Inductive"
                    sel = 128

                Case 6
                    msg = languageDict!Msg6CntrRst '"Generator Total kVArh Capacitive"
                    sel = 256

                Case 7
                    msg = languageDict!Msg7CntrRst '"All Counters (kWh and kVArh)"
                    sel = 8

                Case 9
                    msg = languageDict!Msg9CntrRst '"Engine Service 1 Hour Counters "
                    sel = 16

                Case 11
                    msg = languageDict!Msg11CntrRst   '"Engine Service 2 Hour Counters "
                    sel = 32

                Case 13
                    msg = languageDict!Msg13CntrRst   '"Engine Service All Hour Counters"
                    sel = 511

            End Select

            If MsgBox(msg, vbOKCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, languageDict!CounterReset + "!") = vbOK Then
                ResetDevCounters(sel)
            End If
        Catch ex As Exception
            If False Then
                MsgBox("CountersReset() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Enables or disables all twelve user-page parameter combo boxes together.
    ''' </summary>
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
    ''' Translates a combo box index into a label index with gaps in the target range. 0 to 51 stay
    ''' the same, 52 to 55 become 54 to 57, 56 to 60 become 77 to 81, and 61 to 65 become 91 to 95.
    ''' Values above 65 become -1. Negative indices, such as -1 for no selection, pass through the
    ''' first branch unchanged. For example, 58 maps to 79.
    ''' </summary>
    Public Sub SetUsrPgSdwLblIx(ByVal SdwIx As Integer, ByVal CmbBxIx As Integer)
        Try


            ' An SdwIx outside UsrPgSdwLblIx raises an exception that the Catch absorbs, so the
            ' array is left unchanged.
            If CmbBxIx <= 51 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx
            ElseIf CmbBxIx >= 52 And CmbBxIx <= 55 Then

                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 2

            ElseIf CmbBxIx >= 56 And CmbBxIx <= 60 Then

                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 21

            ElseIf CmbBxIx = 61 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30

            ElseIf CmbBxIx = 62 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30

            ElseIf CmbBxIx = 63 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30

            ElseIf CmbBxIx = 64 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30

            ElseIf CmbBxIx = 65 Then
                UsrPgSdwLblIx(SdwIx) = CmbBxIx + 30

            Else
                UsrPgSdwLblIx(SdwIx) = -1
            End If
        Catch ex As Exception
            If False Then
                MsgBox("SetUsrPgSdwLblIx() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Unpacks the packed LED state into 32 entries of DevLedSts, each holding a value from 0 to 3.
    ''' Each DevLedBytSts element is read as eight 2-bit fields at shifts 0, 2, up to 14, stored at
    ''' index ByteIx * 8 + Bitidx. If unpacking throws, the refresh below is skipped.
    ''' </summary>
    Private Sub SetLedStatus()
        Dim ByteIx As Integer
        Dim Bitidx As Integer
        Try


            For ByteIx = 0 To 3
                For Bitidx = 0 To 7
                    ' In VB, * binds tighter than >>, and And binds looser, so this reads (word >>
                    ' (2 * Bitidx)) And 3. For example, with DevLedBytSts(1) = &H4, Bitidx 1 gives
                    ' (4 >> 2) And 3 = 1, which goes into DevLedSts(9).
                    DevLedSts((ByteIx * 8) + Bitidx) = (DevLedBytSts(ByteIx) >> Bitidx * 2) And &H3
                Next Bitidx
            Next ByteIx


            RefreshD500KBLeds()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Redraws the panel buttons from DevLedSts in one layout. Any nonzero value (1, 2 or 3)
    ''' selects image 2, and 0 selects image 0. This layout keeps the Man button disabled. It
    ''' finishes by redrawing the contactor diagram.
    ''' </summary>
    Private Sub RefreshD500KBLeds()

        If Btn_Pnl_Man.Enabled = True Then
            Btn_Pnl_Man.Enabled = False
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)
        End If



        '-------------------------------> MAN_LED-----------------------------
        If DevLedSts(15) = 0 Then
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)

        Else
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2)

        End If
        '--------------------------------------------------------------------------

        '-------------------------------> TEST_LED-----------------------------
        If DevLedSts(8) = 0 Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If
        '--------------------------------------------------------------------------

        '-------------------------------> RUN_LED-----------------------------
        If DevLedSts(9) = 0 Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If
        '--------------------------------------------------------------------------

        '-------------------------------> AUTO_LED-----------------------------
        If DevLedSts(10) = 0 Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If
        ' ---------------------------------------------------------------------------------

        '-------------------------------> STOP_LED-----------------------------
        If DevLedSts(11) = 0 Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If
        '--------------------------------------------------------------------------

        '-------------------------------> CB_SET_LED-----------------------------
        If DevLedSts(14) <> 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        Else
            If DevLedSts(12) = 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If
        End If
        '--------------------------------------------------------------------------

        '-------------------------------> GS_LED-----------------------------
        If DevLedSts(7) = 0 Then
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If
        '--------------------------------------------------------------------------
        SetCntctrD500()
    End Sub
    ''' <summary>
    ''' Picks the single-line image as (entry 1 nonzero ? 1 : 0) + (entry 0 nonzero ? 2 : 0). For
    ''' example, entry 1 = 2 and entry 0 = 0 give image 1. The four branches cover every
    ''' combination, so an image is always assigned.
    ''' </summary>
    Private Sub SetCntctrD500()

        '   0                           0                       M(Off)G(Off)
        '   1                           0                       M(On)G(Off)
        '   0                           1                       M(Off)G(On)
        '   1                           1                       M(On)G(On)


        If (DevLedSts(1) = 0) And (DevLedSts(0) = 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf (DevLedSts(1) <> 0) And (DevLedSts(0) = 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf (DevLedSts(1) = 0) And (DevLedSts(0) <> 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf (DevLedSts(1) <> 0) And (DevLedSts(0) <> 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)

        End If

    End Sub
    ''' <summary>
    ''' Same redraw for the other layout. It uses different DevLedSts indices (Man 10, Run 12, Auto
    ''' 9, Gen 13, override 20, MC 21) and re-enables the Man button instead of disabling it.
    ''' </summary>
    Private Sub RefreshD700KBLeds()

        If Btn_Pnl_Man.Enabled = False Then
            Btn_Pnl_Man.Enabled = True
        End If

        '-------------------------------> MAN_LED-----------------------------
        If DevLedSts(10) = 0 Then
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)
        Else
            Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2)
        End If
        '--------------------------------------------------------------------------

        '-------------------------------> TEST_LED-----------------------------
        If DevLedSts(8) = 0 Then
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)
        Else
            Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)
        End If
        '--------------------------------------------------------------------------

        '-------------------------------> RUN_LED-----------------------------
        If DevLedSts(12) = 0 Then
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
        Else
            Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
        End If
        '--------------------------------------------------------------------------

        '-------------------------------> AUTO_LED-----------------------------
        If DevLedSts(9) = 0 Then
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)
        Else
            Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)
        End If
        ' ---------------------------------------------------------------------------------

        '-------------------------------> STOP_LED-----------------------------
        If DevLedSts(11) = 0 Then
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
        Else
            Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
        End If
        '--------------------------------------------------------------------------

        '-------------------------------> CB_SET_LED-----------------------------
        If DevLedSts(20) <> 0 Then
            Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)
        Else
            If DevLedSts(21) = 0 Then
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)
            Else
                Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)
            End If
        End If
        '--------------------------------------------------------------------------

        '-------------------------------> GS_LED-----------------------------
        If DevLedSts(13) = 0 Then
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)
        Else
            Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)
        End If
        '--------------------------------------------------------------------------
        SetCntctrD700()

    End Sub
    ''' <summary>
    ''' Same four-way choice as SetCntctrD500, driven by entries 23 and 14; 23 nonzero alone gives
    ''' image 1, 14 nonzero alone gives image 2.
    ''' </summary>
    Private Sub SetCntctrD700()

        '   0                           0                       M(Off)G(Off)
        '   1                           0                       M(On)G(Off)
        '   0                           1                       M(Off)G(On)
        '   1                           1                       M(On)G(On)

        If (DevLedSts(23) = 0) And (DevLedSts(14) = 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(0)
        ElseIf (DevLedSts(23) <> 0) And (DevLedSts(14) = 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(1)
        ElseIf (DevLedSts(23) = 0) And (DevLedSts(14) <> 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(2)
        ElseIf (DevLedSts(23) <> 0) And (DevLedSts(14) <> 0) Then
            PctrBx_SnglLine.BackgroundImage = MyBtnImg.MnsGnsCntImg(3)

        End If

    End Sub
    ''' <summary>
    ''' Writes the button code to single register 8193 through the shared Modbus variables. The
    ''' address and data must be set before Glb_WriteSingleRegister is called. SimButEnb is restored
    ''' to True whether the write succeeds or throws.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UInt16)
        Try
            MBVariable.MBRegisterDataVar = ButIx
            MBVariable.MBDtAddrVar = 8193
            MBVariable.Glb_WriteSingleRegister()
            SimButEnb = True
        Catch ex As Exception
            SimButEnb = True
        End Try
    End Sub
    ''' <summary>
    ''' A code of 0 is ignored. Otherwise it stores the code, clears SimButEnb and sets request type
    ''' 12 with the fast-response flag. SimButEnb stays False until SendSimulateButton sets it back.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UInt16)
        Try
            If ButIx > 0 Then
                SimButEnb = False
                SimButton = ButIx
                RequestType = 12
                RequestPending = True
                MBVariable.FastRqstRspns = True
            End If


        Catch ex As Exception
            SimButEnb = True
        End Try
    End Sub


End Class

End Namespace
