' Fills the Sender 7 and Sender 8 configuration pages from the CnfgSnd67Prm block when the device
' is a D500PDC, refreshes the alarm and warning value labels of all eight senders, and handles
' reading and saving the event log. Each configuration method parses a packed type word, copies
' the sender's 16-point table through ModBusRam.SndUsr_Define into its SndTable slot, and then
' lets CompareSender pick the matching input type. The event buttons do not contact the device;
' they only set RequestType, RequestPending and FastRqstRspns for the request loop to act on.
' EventWriteToFile stamps FileSaveTime before either writer runs, so the file name and the CSV
' header carry the same moment.
#Region " Imports "

Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Management
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Windows.Forms
Imports System.Data.SqlClient

Imports Microsoft.Win32


#End Region

Namespace D9001D
Partial Public Class MainFrm_D500MK2
	Inherits System.Windows.Forms.Form


#Region " Configurations "

	''' <summary>
    ''' Set up Sender 7
    ''' </summary>
    Private Sub SetPageSnd7Config()
		' Any exception is caught here and shown only when beDebug is set, so a failure partway
		' through leaves the page partly filled with no visible error.
		Try
			Dim k As Integer

			' Only a D500PDC fills this page; for any other device type the controls keep whatever
			' they showed before.
			If DeviceType = DeviceTypes.D500PDC Then

				' The "Sender 7" page reads the Snd6 fields because the indexing is zero-based:
				' slot 6 of SndTable and SndTypIx(6) also belong to this page.
				Dim SndTypPrm As UInt16 = CnfgSnd67Prm.Snd6TypParam
				' ParseSndData unpacks the 16-bit word into the combo-box indices and the four
				' limit-enable flags used below.
				Dim ParamByte As SndTypDataPars = ParseSndData(SndTypPrm)
				SetCmbBxIndex(CmbBx_SndTyp_Snd7, ParamByte.SndTyp)
				SetCmbBxIndex(CmbBx_AlrmTyp_Snd7, ParamByte.AlarmLvl)
				SetCmbBxIndex(CmbBx_AlrmHndl_Snd7, ParamByte.AlarmHnd)
				SetCmbBxIndex(CmbBx_OpnAlrm_Snd7, ParamByte.AlarmOpn)

				' Snd6Table is a flat array of 32 values holding 16 interleaved pairs, so point k
				' takes elements 2k and 2k+1 (for example, point 3 reads elements 6 and 7).
				' SndUsr_Define is shared scratch space that Sender 8 overwrites.
				For k = 0 To 15
					ModBusRam.SndUsr_Define(k, 0) = CnfgSnd67Prm.Snd6Table(2 * k)
					ModBusRam.SndUsr_Define(k, 1) = CnfgSnd67Prm.Snd6Table(2 * k + 1)
				Next

				' The table must reach SndTable slot 6 before SetMaxValSndCntrl and CompareSender
				' run, because both read that slot.
				For k = 0 To 15
					SndTable(6, k, 0) = ModBusRam.SndUsr_Define(k, 0)
					SndTable(6, k, 1) = ModBusRam.SndUsr_Define(k, 1)
				Next
				SetMaxValSndCntrl(6)

				' The sender-type index set a few lines above is passed in here, so the combo box
				' has to be filled first. The returned key is then selected as the input type.
				Dim serchListKey As String = CompareSender(listOfSenderValuesDict, 16, SndTable, 6, CmbBx_SndTyp_Snd7.SelectedIndex, allSenderTypeDict, allSenderDict)

				CmbBx_InpTyp_Snd7.SelectedItem = serchListKey

				MskdTxtBx_SndName_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6NameStr)
				MskdTxtBx_LowAlrm_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6LowAlrmStr)
				MskdTxtBx_HighAlrm_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6HighAlrmStr)


				' Only a flag value of exactly 1 checks a box; any other value clears it.
				If ParamByte.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd7.Checked = True Else ChckBx_LowAlrmEnb_Snd7.Checked = False
				If ParamByte.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd7.Checked = True Else ChckBx_LowWarnEnb_Snd7.Checked = False
				If ParamByte.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd7.Checked = True Else ChckBx_HighAlrmEnb_Snd7.Checked = False
				If ParamByte.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd7.Checked = True Else ChckBx_HighWarnEnb_Snd7.Checked = False

				' The limits are stored as tenths in a Short. Each one is clamped to its track bar
				' range, because TrackBar.Value throws outside Minimum..Maximum. For example, a
				' stored 253 with Maximum 200 gives a track bar value of 200 and a numeric box
				' value of 20.0.
				Dim tmpdcml As Decimal = 0
				Dim wrkngDta As Short = 0

				' When a limit is disabled, its track bar and numeric box are left unchanged
				' rather than reset.
				If ChckBx_LowAlrmEnb_Snd7.Checked = True Then
					wrkngDta = CnfgSnd67Prm.Snd6LowAlrmLim
					If wrkngDta > TrckBr_LowAlrm_Snd7.Maximum Then wrkngDta = TrckBr_LowAlrm_Snd7.Maximum
					If wrkngDta < TrckBr_LowAlrm_Snd7.Minimum Then wrkngDta = TrckBr_LowAlrm_Snd7.Minimum
					TrckBr_LowAlrm_Snd7.Value = wrkngDta
					tmpdcml = New Decimal(wrkngDta)
					NumUpDwn_LowAlrm_Snd7.Value = tmpdcml / 10
				End If

				If ChckBx_LowWarnEnb_Snd7.Checked = True Then
					wrkngDta = CnfgSnd67Prm.Snd6LowWarnLim
					If wrkngDta > TrckBr_LowWarn_Snd7.Maximum Then wrkngDta = TrckBr_LowWarn_Snd7.Maximum
					If wrkngDta < TrckBr_LowWarn_Snd7.Minimum Then wrkngDta = TrckBr_LowWarn_Snd7.Minimum
					TrckBr_LowWarn_Snd7.Value = wrkngDta
					tmpdcml = New Decimal(wrkngDta)
					NumUpDwn_LowWarn_Snd7.Value = tmpdcml / 10
				End If

				If ChckBx_HighAlrmEnb_Snd7.Checked = True Then
					wrkngDta = CnfgSnd67Prm.Snd6HighAlrmLim
					If wrkngDta > TrckBr_HighAlrm_Snd7.Maximum Then wrkngDta = TrckBr_HighAlrm_Snd7.Maximum
					If wrkngDta < TrckBr_HighAlrm_Snd7.Minimum Then wrkngDta = TrckBr_HighAlrm_Snd7.Minimum
					TrckBr_HighAlrm_Snd7.Value = wrkngDta
					tmpdcml = New Decimal(wrkngDta)
					NumUpDwn_HighAlrm_Snd7.Value = tmpdcml / 10
				End If

				If ChckBx_HighWarnEnb_Snd7.Checked = True Then
					wrkngDta = CnfgSnd67Prm.Snd6HighWarnLim
					If wrkngDta > TrckBr_HighWarn_Snd7.Maximum Then wrkngDta = TrckBr_HighWarn_Snd7.Maximum
					If wrkngDta < TrckBr_HighWarn_Snd7.Minimum Then wrkngDta = TrckBr_HighWarn_Snd7.Minimum
					TrckBr_HighWarn_Snd7.Value = wrkngDta
					tmpdcml = New Decimal(wrkngDta)
					NumUpDwn_HighWarn_Snd7.Value = tmpdcml / 10
				End If
			End If
		Catch ex As Exception
			' The method name is prefixed so the debug box shows which page failed to load.
			Dim Msgstr As String = "SetPageSnd7Config() : ---> " + ex.Message
			If beDebug = True Then MsgBox(Msgstr, MsgBoxStyle.Information, MsgBxPrgTitleStr)
		End Try
	End Sub

    ''' <summary>
    ''' Set Up Sender 8
    ''' </summary>
    Private Sub SetPageSnd8Config()
		' Same steps as Sender 7, using slot 7 of SndTable and the Snd7 fields of CnfgSnd67Prm.
		Try
			Dim k As Integer


			If DeviceType = DeviceTypes.D500PDC Then

				' This is the packed type word for the eighth sender; zero-based indexing makes it
				' Snd7.
				Dim SndTypPrm As UInt16 = CnfgSnd67Prm.Snd7TypParam
				Dim ParamByte As SndTypDataPars = ParseSndData(SndTypPrm)

				SetCmbBxIndex(CmbBx_SndTyp_Snd8, ParamByte.SndTyp)
				SetCmbBxIndex(CmbBx_AlrmTyp_Snd8, ParamByte.AlarmLvl)
				SetCmbBxIndex(CmbBx_AlrmHndl_Snd8, ParamByte.AlarmHnd)
				SetCmbBxIndex(CmbBx_OpnAlrm_Snd8, ParamByte.AlarmOpn)

				' This overwrites the shared SndUsr_Define rows left by Sender 7. That is harmless
				' only because Sender 7 has already copied its own rows into slot 6.
				For k = 0 To 15
					ModBusRam.SndUsr_Define(k, 0) = CnfgSnd67Prm.Snd7Table(2 * k)
					ModBusRam.SndUsr_Define(k, 1) = CnfgSnd67Prm.Snd7Table(2 * k + 1)
				Next

				For k = 0 To 15
					SndTable(7, k, 0) = ModBusRam.SndUsr_Define(k, 0)
					SndTable(7, k, 1) = ModBusRam.SndUsr_Define(k, 1)
				Next
				SetMaxValSndCntrl(7)
				' SetMaxValSndCntrl(7) has already run, and the sender-type combo was set at the
				' top, so CompareSender sees the final inputs for slot 7.
				Dim serchListKey As String = CompareSender(listOfSenderValuesDict, 16, SndTable, 7, CmbBx_SndTyp_Snd8.SelectedIndex, allSenderTypeDict, allSenderDict)

				CmbBx_InpTyp_Snd8.SelectedItem = serchListKey

				MskdTxtBx_SndName_Snd8.Text = ChrToStr(CnfgSnd67Prm.Snd7NameStr)
				MskdTxtBx_LowAlrm_Snd8.Text = ChrToStr(CnfgSnd67Prm.Snd7LowAlrmStr)
				MskdTxtBx_HighAlrm_Snd8.Text = ChrToStr(CnfgSnd67Prm.Snd7HighAlrmStr)

				' Any value other than 1 leaves the matching limit disabled.
				If ParamByte.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd8.Checked = True Else ChckBx_LowAlrmEnb_Snd8.Checked = False
				If ParamByte.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd8.Checked = True Else ChckBx_LowWarnEnb_Snd8.Checked = False
				If ParamByte.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd8.Checked = True Else ChckBx_HighAlrmEnb_Snd8.Checked = False
				If ParamByte.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd8.Checked = True Else ChckBx_HighWarnEnb_Snd8.Checked = False

				Dim tmpdcml As Decimal = 0
				Dim wrkDta As Short = 0

				' Each enabled limit is clamped to its track bar range and then shown in the
				' numeric box as tenths, the same as for Sender 7.
				If ChckBx_LowAlrmEnb_Snd8.Checked = True Then
					wrkDta = CnfgSnd67Prm.Snd7LowAlrmLim
					If wrkDta > TrckBr_LowAlrm_Snd8.Maximum Then wrkDta = TrckBr_LowAlrm_Snd8.Maximum
					If wrkDta < TrckBr_LowAlrm_Snd8.Minimum Then wrkDta = TrckBr_LowAlrm_Snd8.Minimum
					TrckBr_LowAlrm_Snd8.Value = wrkDta
					tmpdcml = New Decimal(wrkDta)
					NumUpDwn_LowAlrm_Snd8.Value = tmpdcml / 10
				End If

				If ChckBx_LowWarnEnb_Snd8.Checked = True Then
					wrkDta = CnfgSnd67Prm.Snd7LowWarnLim
					If wrkDta > TrckBr_LowWarn_Snd8.Maximum Then wrkDta = TrckBr_LowWarn_Snd8.Maximum
					If wrkDta < TrckBr_LowWarn_Snd8.Minimum Then wrkDta = TrckBr_LowWarn_Snd8.Minimum
					TrckBr_LowWarn_Snd8.Value = wrkDta
					tmpdcml = New Decimal(wrkDta)
					NumUpDwn_LowWarn_Snd8.Value = tmpdcml / 10
				End If

				If ChckBx_HighAlrmEnb_Snd8.Checked = True Then
					wrkDta = CnfgSnd67Prm.Snd7HighAlrmLim
					If wrkDta > TrckBr_HighAlrm_Snd8.Maximum Then wrkDta = TrckBr_HighAlrm_Snd8.Maximum
					If wrkDta < TrckBr_HighAlrm_Snd8.Minimum Then wrkDta = TrckBr_HighAlrm_Snd8.Minimum
					TrckBr_HighAlrm_Snd8.Value = wrkDta
					tmpdcml = New Decimal(wrkDta)
					NumUpDwn_HighAlrm_Snd8.Value = tmpdcml / 10
				End If

				If ChckBx_HighWarnEnb_Snd8.Checked = True Then
					wrkDta = CnfgSnd67Prm.Snd7HighWarnLim
					If wrkDta > TrckBr_HighWarn_Snd8.Maximum Then wrkDta = TrckBr_HighWarn_Snd8.Maximum
					If wrkDta < TrckBr_HighWarn_Snd8.Minimum Then wrkDta = TrckBr_HighWarn_Snd8.Minimum
					TrckBr_HighWarn_Snd8.Value = wrkDta
					tmpdcml = New Decimal(wrkDta)
					NumUpDwn_HighWarn_Snd8.Value = tmpdcml / 10
				End If
			End If
		Catch ex As Exception
			' Errors are reported only in debug mode.
			Dim Msgstr As String = "SetPageSnd8Config() : ---> " + ex.Message
			If beDebug = True Then MsgBox(Msgstr, MsgBoxStyle.Information, MsgBxPrgTitleStr)
		End Try
	End Sub


#End Region

#Region " Refresh "

	''' <summary>
	''' Refresh all labels
	''' </summary>
    Private Sub Rfrsh_Snd1_ValLbl()
		' Sender 1 uses index 0 of SndTypIx. The same sender type drives both the unit labels and
		' the value conversion, so the numbers and their units agree.
		Dim SendId As Integer = objSenderChart_Glb.SndTypIx(0)

		' SetUnitLblStr is called twice, once for each unit label; it must return at least two
		' strings.
		Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(SendId)(0)
		Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(SendId)(1)

		' The numeric boxes hold the limits already divided by 10. CnvrtUnitToUnitStr turns each
		' value into display text for the selected sender type.
		Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd1.Value, SendId)
		Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd1.Value, SendId)
		Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd1.Value, SendId)
		Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd1.Value, SendId)
	End Sub
	''' <summary>
	''' Refresh all labels
	''' </summary>
    Private Sub Rfrsh_Snd2_ValLbl()
		' Sender 2 uses index 1. The rest matches Sender 1.
		Dim SendId As Integer = objSenderChart_Glb.SndTypIx(1)

		Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(SendId)(0)
		Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(SendId)(1)

		Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd2.Value, SendId)
		Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd2.Value, SendId)
		Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd2.Value, SendId)
		Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd2.Value, SendId)
	End Sub
	''' <summary>
	''' Refresh all labels
	''' </summary>
    Private Sub Rfrsh_Snd3_ValLbl()
		' Sender 3 uses index 2.
		Dim SendId As Integer = objSenderChart_Glb.SndTypIx(2)

		Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(SendId)(0)
		Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(SendId)(1)

		Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd3.Value, SendId)
		Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd3.Value, SendId)
		Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd3.Value, SendId)
		Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd3.Value, SendId)
	End Sub
	''' <summary>
	''' Refresh all labels
	''' </summary>
    Private Sub Rfrsh_Snd4_ValLbl()
		' Sender 4 uses index 3.
		Dim SendId As Integer = objSenderChart_Glb.SndTypIx(3)

		Lbl_AlrmUnit1_Snd4.Text = SetUnitLblStr(SendId)(0)
		Lbl_AlrmUnit2_Snd4.Text = SetUnitLblStr(SendId)(1)

		Lbl_Val_LowAlrm_Snd4.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd4.Value, SendId)
		Lbl_Val_LowWarn_Snd4.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd4.Value, SendId)
		Lbl_Val_HighWarn_Snd4.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd4.Value, SendId)
		Lbl_Val_HighAlrm_Snd4.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd4.Value, SendId)
	End Sub
	''' <summary>
	''' Refresh all labels
	''' </summary>
    Private Sub Rfrsh_Snd5_ValLbl()
		' Sender 5 uses index 4.
		Dim SendId As Integer = objSenderChart_Glb.SndTypIx(4)

		Lbl_AlrmUnit1_Snd5.Text = SetUnitLblStr(SendId)(0)
		Lbl_AlrmUnit2_Snd5.Text = SetUnitLblStr(SendId)(1)

		Lbl_Val_LowAlrm_Snd5.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd5.Value, SendId)
		Lbl_Val_LowWarn_Snd5.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd5.Value, SendId)
		Lbl_Val_HighWarn_Snd5.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd5.Value, SendId)
		Lbl_Val_HighAlrm_Snd5.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd5.Value, SendId)
	End Sub

	''' <summary>
	''' Refresh all labels
	''' </summary>
    Private Sub Rfrsh_Snd6_ValLbl()
		' Sender 6 uses index 5.
		Dim SendId As Integer = objSenderChart_Glb.SndTypIx(5)

		Lbl_AlrmUnit1_Snd6.Text = SetUnitLblStr(SendId)(0)
		Lbl_AlrmUnit2_Snd6.Text = SetUnitLblStr(SendId)(1)

		Lbl_Val_LowAlrm_Snd6.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd6.Value, SendId)
		Lbl_Val_LowWarn_Snd6.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd6.Value, SendId)
		Lbl_Val_HighWarn_Snd6.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd6.Value, SendId)
		Lbl_Val_HighAlrm_Snd6.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd6.Value, SendId)
	End Sub

	''' <summary>
	''' Refresh all labels
	''' </summary>
    Private Sub Rfrsh_Snd7_ValLbl()
		' Sender 7 uses index 6, the same slot its configuration page filled.
		Dim SendId As Integer = objSenderChart_Glb.SndTypIx(6)

		Lbl_AlrmUnit1_Snd7.Text = SetUnitLblStr(SendId)(0)
		Lbl_AlrmUnit2_Snd7.Text = SetUnitLblStr(SendId)(1)

		Lbl_Val_LowAlrm_Snd7.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd7.Value, SendId)
		Lbl_Val_LowWarn_Snd7.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd7.Value, SendId)
		Lbl_Val_HighWarn_Snd7.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd7.Value, SendId)
		Lbl_Val_HighAlrm_Snd7.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd7.Value, SendId)
	End Sub

	''' <summary>
	''' Refresh all labels
	''' </summary>
    Private Sub Rfrsh_Snd8_ValLbl()
		' Sender 8 uses index 7.
		Dim SendId As Integer = objSenderChart_Glb.SndTypIx(7)

		Lbl_AlrmUnit1_Snd8.Text = SetUnitLblStr(SendId)(0)
		Lbl_AlrmUnit2_Snd8.Text = SetUnitLblStr(SendId)(1)

		Lbl_Val_LowAlrm_Snd8.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd8.Value, SendId)
		Lbl_Val_LowWarn_Snd8.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd8.Value, SendId)
		Lbl_Val_HighWarn_Snd8.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd8.Value, SendId)
		Lbl_Val_HighAlrm_Snd8.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd8.Value, SendId)
	End Sub

#End Region

#Region " Event Recording "

    ''' <summary>
    ''' Get All Events
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(sender As Object, e As EventArgs) Handles Btn_Scd_Evnt_Read.Click
        ' When AllEvntEnb is false, the click does nothing. Otherwise the request type is set
        ' before RequestPending, so a loop that sees the pending flag finds the right request
        ' already in place.
        If AllEvntEnb Then

            RequestType = ModBusRequestEnum.Event_Log
            RequestPending = True
            FastRqstRspns = True

        End If
    End Sub


    ''' <summary>
    ''' read All Events
    ''' </summary>
    Private Sub EventRead()
		' Reading is delegated entirely to GetAllEvents.
		Call GetAllEvents()
	End Sub

    ''' <summary>
    ''' Save All Events
    ''' </summary>
    Private Sub EventWriteToFile()
		Try
			Dim openFD As New SaveFileDialog()
			Dim messArr(DtGrdVw_Event.ColumnCount) As String
			Dim SavOK As Boolean

			With openFD
				.Title = languageDict("EventsSaveToFile")
				.AddExtension = True
				.Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
				.FilterIndex = 1
				.RestoreDirectory = True
				.InitialDirectory = EvntRcrdPathStr
				' The time is captured once and reused in both the file name and the CSV header
				' lines, so the two always match.
				FileSaveTime = Now
				' The address is padded to three digits, so address 5 gives "ID005". It is
				' followed by a ddMMyy_HHmmss stamp.
				.FileName = "EventRecord_" + DeviceTypNm(DeviceType) + "_ID" + String.Format("{0:000}", MBSlvAddrVar) + "_" + String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
				If .ShowDialog() = Windows.Forms.DialogResult.OK Then
					' Filter index 1 is the CSV entry. Any other choice uses the text writer.
					If .FilterIndex = 1 Then

						SavOK = EventListSaveToCSV(.FileName, DtGrdVw_Event)
						' Only a successful save remembers the folder, in EvntRcrdPathStr and
						' My.Settings. It becomes the dialog's starting folder next time.
						If SavOK = True Then
							MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))
							Dim fileInfo As New IO.FileInfo(.FileName)
							EvntRcrdPathStr = fileInfo.DirectoryName
							My.Settings.EvntRcrdPath = EvntRcrdPathStr
						End If
					Else

						SavOK = EventListSaveToText(.FileName, DtGrdVw_Event)
						If SavOK = True Then
							MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))
							Dim fileInfo As New IO.FileInfo(.FileName)
							EvntRcrdPathStr = fileInfo.DirectoryName
							My.Settings.EvntRcrdPath = EvntRcrdPathStr
						End If
					End If
				End If
				' Dispose is reached only when nothing above it threw.
				.Dispose()
			End With

		Catch ex As Exception
			Dim Msgstr As String = "EventWriteToFile() : ---> " + ex.Message
			If beDebug = True Then MsgBox(Msgstr, MsgBoxStyle.Information, MsgBxPrgTitleStr)
		End Try
	End Sub

    ''' <summary>
    ''' Write all Events to File
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Write_Click(sender As Object, e As EventArgs) Handles Btn_Scd_Evnt_Write.Click
        If AllEvntEnb Then

            ' This queues the write request the same way the read button queues Event_Log.
            RequestType = ModBusRequestEnum.Event_Write
            RequestPending = True
            FastRqstRspns = True

        End If
    End Sub

    ''' <summary>
    ''' Save the event list as CSV
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
		' Only an exception outside the per-cell Try returns False. Failures in individual cells
		' show a message but still end in True.
		Try
			Dim tmpStr As String, LineStr As String, FinSTr As String
			FinSTr = ""
			LineStr = ""
			Dim ctrlY As Integer, ctrlX As Integer
			tmpStr = ""
			Dim counter As Integer
			Dim ListDelim As String
			' Every field is quoted and followed by a semicolon, so each line, including the last
			' field, ends with a trailing ";".
			ListDelim = ";"

			' The writer opens in overwrite mode, so choosing an existing file replaces it.
			Dim objWriter As New System.IO.StreamWriter(filename, False, System.Text.Encoding.UTF8)

			' Four label/value header lines come first, then a blank line, then the column
			' headers.
			LineStr = """" + "Device Type : " + """" + ListDelim + """" + DeviceTypNm(DeviceType) + """" + ListDelim
			objWriter.WriteLine(LineStr)

			LineStr = """" + "Device Address : " + """" + ListDelim + """" + MBSlvAddrVar.ToString + """" + ListDelim
			objWriter.WriteLine(LineStr)

			' The date and time use dots, taken from the FileSaveTime set by the caller before
			' this runs.
			LineStr = """" + "File Save Date : " + """" + ListDelim + """" + String.Format("{0:dd.MM.yy}", FileSaveTime) + """" + ListDelim
			objWriter.WriteLine(LineStr)

			LineStr = """" + "File Save Time : " + """" + ListDelim + """" + String.Format("{0:HH.mm.ss}", FileSaveTime) + """" + ListDelim
			objWriter.WriteLine(LineStr)

			objWriter.WriteLine()
			LineStr = ""

			For ctrlX = 0 To Dgv.Columns.Count - 1
				LineStr = LineStr + """" + String.Format("{0}", Dgv.Columns(ctrlX).HeaderText) + """" + ListDelim
			Next ctrlX
			objWriter.WriteLine(LineStr)

			counter = 0
			' The last grid row is not written. In a DataGridView that allows adding rows, that
			' row is the empty new-row entry. With one row or none, no data lines are written.
			For ctrlY = 0 To Dgv.RowCount - 2

				FinSTr = ""

				For ctrlX = 0 To Dgv.Columns.Count - 1
					Try
						' A cell with no value gives an empty field. A cell that throws is reported. The loop
						' then goes on with the next cell and writes no field for the failed one.
						tmpStr = Convert.ToString(Dgv.Rows(ctrlY).Cells(ctrlX).Value)
						Dim worker As String = tmpStr
						' Each CRLF becomes a space so a cell stays on one line. For
						' "ab"+CRLF+"cd", InStr returns 3, giving "ab" + " " + Substring(4, 2) =
						' "ab cd". A lone CR or LF is left as it is.
						While worker.Contains(vbCrLf)
							counter = InStr(worker, vbCrLf)
							worker = worker.Substring(0, counter - 1) + ChrW(32) + worker.Substring(counter + 1, worker.Length - counter - 1)
						End While
						FinSTr = FinSTr + """" + String.Format("{0}", worker) + """" + ListDelim
					Catch ex As Exception
						MsgBox(ex.Message, MsgBoxStyle.Exclamation)
					End Try
				Next ctrlX
				objWriter.WriteLine(FinSTr)
				' After every 25 data rows (after rows 25, 50, …), a blank line and the column
				' header row are repeated.
				If ((ctrlY + 1) Mod 25 = 0) Then
					objWriter.WriteLine()
					objWriter.WriteLine(LineStr)
				End If

			Next ctrlY
			objWriter.Close()


		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
			Return False
		End Try
		Return True
	End Function
#End Region
End Class
End Namespace
