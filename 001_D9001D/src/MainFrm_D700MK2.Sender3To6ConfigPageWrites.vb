' Fills the configuration pages for senders 3 to 6 from the parameter blocks already held in
' CnfgSnd23Prm and CnfgSnd45Prm. Each page routine decodes the sender's type word with
' ParseSndData and sets the combo boxes. It then copies the sender's flat point table into
' ModBusRam.SndUsr_Define, and from there into the page's own slot of SndTable, before
' SetMaxValSndCntrl and CompareSender work on that slot. Name texts, enable check boxes and the
' four limit controls follow. SndUsr_Define is shared staging, so after several page fills it
' holds the table of the last page filled.
#Region " Imports "

Imports System.IO.Ports
Imports System.Drawing.Color


Imports D9001D.MainControlModule
Imports D9001D.ModBusRam
Imports D9001D.CalibrationModule

Imports System.Windows.Forms.DataVisualization.Charting


#End Region ' Imports

Namespace D9001D
Partial Public Class MainFrm_D700MK2
   Inherits System.Windows.Forms.Form

#Region " D700 MK2 Sender "

   ''' <summary>
   ''' Page 3 uses this as its SndTable slot, and pages 4, 5 and 6 add 1, 2 and 3. The slot number
   ''' therefore stays one below the page number and equals the digit of the fields read, for
   ''' example Snd2 for page 3 and Snd5 for page 6.
   ''' </summary>
   Private Const SndPartNmbr As UShort = 2 ' ID for TSXxx ModBus functions
#Region " Page SYST Snd3 "

   ''' <summary>
   ''' Page 3 is fed from the Snd2 fields of CnfgSnd23Prm, because the page number runs one ahead of
   ''' the parameter digit. An exception at any step stops the fill there and leaves the remaining
   ''' controls as they were.
   ''' </summary>
   Private Sub SetPageSnd3Config()

      Dim SndIndex As Int32
      Dim ID As UShort
      Dim ActvData As SndTypDataPars
      Dim StrInpTyp As String
      Dim Mltply As Decimal
      Dim Val16 As Int16


      Try
         ' The type word is decoded once. SndTyp, AlarmLvl, AlarmHnd and AlarmOpn pick the combo
         ' box entries, and LoAlrm, LoWarn, HiAlrm and HiWarn drive the check boxes further down.
         ID = CnfgSnd23Prm.Snd2TypParam
         ActvData = ParseSndData(ID)
         ' The sender type must be selected before CompareSender runs, because that call is passed
         ' CmbBx_SndTyp_Snd3.SelectedIndex.
         SetCmbBxIndex(CmbBx_SndTyp_Snd3, ActvData.SndTyp)
         SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, ActvData.AlarmLvl)
         SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, ActvData.AlarmHnd)
         SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, ActvData.AlarmOpn)
         ' Snd2Table is flat, with two values per point: point i takes elements 2*i and 2*i+1.
         ' Point 3, for example, reads elements 6 and 7 into SndUsr_Define(3, 0) and
         ' SndUsr_Define(3, 1).
         For SndIndex = 0 To cParmVal - 1
            ModBusRam.SndUsr_Define(SndIndex, 0) = CnfgSnd23Prm.Snd2Table(2 * SndIndex)
            ModBusRam.SndUsr_Define(SndIndex, 1) = CnfgSnd23Prm.Snd2Table(2 * SndIndex + 1)
         Next SndIndex

         ' The staged pairs are copied into this page's own SndTable slot, so they are kept when
         ' another page later overwrites SndUsr_Define.
         For SndIndex = 0 To cParmVal - 1
            SndTable(SndPartNmbr, SndIndex, 0) = ModBusRam.SndUsr_Define(SndIndex, 0)
            SndTable(SndPartNmbr, SndIndex, 1) = ModBusRam.SndUsr_Define(SndIndex, 1)
         Next SndIndex
         ' Runs only after every point of the slot has been copied, with the same slot index as
         ' the copy loop.
         SetMaxValSndCntrl(SndPartNmbr)

         ' CompareSender receives the whole SndTable together with the slot, the point count and
         ' the chosen sender type, and returns the text that selects the input type entry.
         StrInpTyp = CompareSender(listOfSenderValuesDict, cParmVal, SndTable, SndPartNmbr, CmbBx_SndTyp_Snd3.SelectedIndex, allSenderTypeDict, allSenderDict)
         CmbBx_InpTyp_Snd3.SelectedItem = StrInpTyp

         ' Name and alarm texts go through ChrToStr before display. They do not depend on the
         ' enable flags.
         MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)
         MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
         MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)

         ' A flag counts as set only when it equals 1; any other value unchecks the box. The boxes
         ' are set before the limit blocks because those blocks test Checked.
         If ActvData.LoAlrm = 1 Then
            ChckBx_LowAlrmEnb_Snd3.Checked = True
         Else
            ChckBx_LowAlrmEnb_Snd3.Checked = False
         End If
         If ActvData.LoWarn = 1 Then
            ChckBx_LowWarnEnb_Snd3.Checked = True
         Else
            ChckBx_LowWarnEnb_Snd3.Checked = False
         End If
         If ActvData.HiAlrm = 1 Then
            ChckBx_HighAlrmEnb_Snd3.Checked = True
         Else
            ChckBx_HighAlrmEnb_Snd3.Checked = False
         End If
         If ActvData.HiWarn = 1 Then
            ChckBx_HighWarnEnb_Snd3.Checked = True
         Else
            ChckBx_HighWarnEnb_Snd3.Checked = False
         End If
         ' Limits are loaded only for enabled checks, so a disabled limit keeps whatever its track
         ' bar and numeric box showed before.
         Mltply = 0
         Val16 = 0
         If ChckBx_LowAlrmEnb_Snd3.Checked Then
            ' The stored limit is clamped into the track bar's range, stored there as is, and
            ' shown divided by 10 in the numeric box, so 125 appears as 12.5. If Maximum were 500,
            ' a stored 650 would be cut to 500 and shown as 50.0.
            Val16 = CnfgSnd23Prm.Snd2LowAlrmLim
            If Val16 > TrckBr_LowAlrm_Snd3.Maximum Then Val16 = TrckBr_LowAlrm_Snd3.Maximum
            If Val16 < TrckBr_LowAlrm_Snd3.Minimum Then Val16 = TrckBr_LowAlrm_Snd3.Minimum
            TrckBr_LowAlrm_Snd3.Value = Val16
            ' Converting to Decimal keeps the division by 10 exact for NumericUpDown.Value. If the
            ' result lies outside that control's own Minimum and Maximum, the setter throws and
            ' the Catch ends the fill.
            Mltply = CDec(Val16)
            NumUpDwn_LowAlrm_Snd3.Value = Mltply / 10
         End If
         ' Val16 is reloaded from the stored limit before any use, so the value left by the
         ' previous block does not carry over.
         If ChckBx_LowWarnEnb_Snd3.Checked Then
            Val16 = CnfgSnd23Prm.Snd2LowWarnLim
            If Val16 > TrckBr_LowWarn_Snd3.Maximum Then Val16 = TrckBr_LowWarn_Snd3.Maximum
            If Val16 < TrckBr_LowWarn_Snd3.Minimum Then Val16 = TrckBr_LowWarn_Snd3.Minimum
            TrckBr_LowWarn_Snd3.Value = Val16
            Mltply = CDec(Val16)
            NumUpDwn_LowWarn_Snd3.Value = Mltply / 10
         End If
         If ChckBx_HighAlrmEnb_Snd3.Checked Then
            Val16 = CnfgSnd23Prm.Snd2HighAlrmLim
            If Val16 > TrckBr_HighAlrm_Snd3.Maximum Then Val16 = TrckBr_HighAlrm_Snd3.Maximum
            If Val16 < TrckBr_HighAlrm_Snd3.Minimum Then Val16 = TrckBr_HighAlrm_Snd3.Minimum
            TrckBr_HighAlrm_Snd3.Value = Val16
            Mltply = CDec(Val16)
            NumUpDwn_HighAlrm_Snd3.Value = Mltply / 10
         End If
         If ChckBx_HighWarnEnb_Snd3.Checked Then
            Val16 = CnfgSnd23Prm.Snd2HighWarnLim
            If Val16 > TrckBr_HighWarn_Snd3.Maximum Then Val16 = TrckBr_HighWarn_Snd3.Maximum
            If Val16 < TrckBr_HighWarn_Snd3.Minimum Then Val16 = TrckBr_HighWarn_Snd3.Minimum
            TrckBr_HighWarn_Snd3.Value = Val16
            Mltply = CDec(Val16)
            NumUpDwn_HighWarn_Snd3.Value = Mltply / 10
         End If

      Catch ex As Exception
         ' Without the debug switch the exception is dropped silently and the page stays partly
         ' filled.
         If _DBG_SHOW_EXCEPTION Then
            MsgBox("SetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
         End If
      End Try

   End Sub
#End Region ' Page SYST Snd3


#Region " Page SYST Snd4 "

   ''' <summary>
   ''' Follows the same sequence as page 3, fed from the Snd3 fields of CnfgSnd23Prm and stored in
   ''' SndTable slot SndPartNmbr + 1.
   ''' </summary>
   Private Sub SetPageSnd4Config()

      Dim SndIndex As Int32
      Dim ID As UShort
      Dim ActvData As SndTypDataPars
      Dim StrInpTyp As String
      Dim Mltply As Decimal
      Dim Val16 As Int16

      Try

         ID = CnfgSnd23Prm.Snd3TypParam
         ActvData = ParseSndData(ID)
         SetCmbBxIndex(CmbBx_SndTyp_Snd4, ActvData.SndTyp)
         SetCmbBxIndex(CmbBx_AlrmTyp_Snd4, ActvData.AlarmLvl)
         SetCmbBxIndex(CmbBx_AlrmHndl_Snd4, ActvData.AlarmHnd)
         SetCmbBxIndex(CmbBx_OpnAlrm_Snd4, ActvData.AlarmOpn)


         ' Overwrites the staging rows left by any earlier page; page 3's points already sit in
         ' their own SndTable slot.
         For SndIndex = 0 To cParmVal - 1
            ModBusRam.SndUsr_Define(SndIndex, 0) = CnfgSnd23Prm.Snd3Table(2 * SndIndex)
            ModBusRam.SndUsr_Define(SndIndex, 1) = CnfgSnd23Prm.Snd3Table(2 * SndIndex + 1)
         Next SndIndex

         For SndIndex = 0 To cParmVal - 1
            SndTable(SndPartNmbr + 1, SndIndex, 0) = ModBusRam.SndUsr_Define(SndIndex, 0)
            SndTable(SndPartNmbr + 1, SndIndex, 1) = ModBusRam.SndUsr_Define(SndIndex, 1)
         Next SndIndex
         ' The slot passed here must match the one the loop above filled, or the controls would be
         ' sized from another sender's table.
         SetMaxValSndCntrl(SndPartNmbr + 1)

         ' The selected index read here was set at the top of this routine from the decoded type
         ' word.
         StrInpTyp = CompareSender(listOfSenderValuesDict, cParmVal, SndTable, SndPartNmbr + 1, CmbBx_SndTyp_Snd4.SelectedIndex, allSenderTypeDict, allSenderDict)
         CmbBx_InpTyp_Snd4.SelectedItem = StrInpTyp
         MskdTxtBx_SndName_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3NameStr)
         MskdTxtBx_LowAlrm_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3LowAlrmStr)
         MskdTxtBx_HighAlrm_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3HighAlrmStr)

         If ActvData.LoAlrm = 1 Then
            ChckBx_LowAlrmEnb_Snd4.Checked = True
         Else
            ChckBx_LowAlrmEnb_Snd4.Checked = False
         End If
         If ActvData.LoWarn = 1 Then
            ChckBx_LowWarnEnb_Snd4.Checked = True
         Else
            ChckBx_LowWarnEnb_Snd4.Checked = False
         End If
         If ActvData.HiAlrm = 1 Then
            ChckBx_HighAlrmEnb_Snd4.Checked = True
         Else
            ChckBx_HighAlrmEnb_Snd4.Checked = False
         End If
         If ActvData.HiWarn = 1 Then
            ChckBx_HighWarnEnb_Snd4.Checked = True
         Else
            ChckBx_HighWarnEnb_Snd4.Checked = False
         End If
         Mltply = 0
         Val16 = 0
         ' Same clamp, store and scale path as page 3: the track bar holds the raw value and the
         ' numeric box holds the value divided by 10.
         If ChckBx_LowAlrmEnb_Snd4.Checked Then
            Val16 = CnfgSnd23Prm.Snd3LowAlrmLim
            If Val16 > TrckBr_LowAlrm_Snd4.Maximum Then Val16 = TrckBr_LowAlrm_Snd4.Maximum
            If Val16 < TrckBr_LowAlrm_Snd4.Minimum Then Val16 = TrckBr_LowAlrm_Snd4.Minimum
            TrckBr_LowAlrm_Snd4.Value = Val16
            Mltply = CDec(Val16)
            NumUpDwn_LowAlrm_Snd4.Value = Mltply / 10
         End If
         If ChckBx_LowWarnEnb_Snd4.Checked Then
            Val16 = CnfgSnd23Prm.Snd3LowWarnLim
            If Val16 > TrckBr_LowWarn_Snd4.Maximum Then Val16 = TrckBr_LowWarn_Snd4.Maximum
            If Val16 < TrckBr_LowWarn_Snd4.Minimum Then Val16 = TrckBr_LowWarn_Snd4.Minimum
            TrckBr_LowWarn_Snd4.Value = Val16
            Mltply = CDec(Val16)
            NumUpDwn_LowWarn_Snd4.Value = Mltply / 10
         End If
         If ChckBx_HighAlrmEnb_Snd4.Checked Then
            Val16 = CnfgSnd23Prm.Snd3HighAlrmLim
            If Val16 > TrckBr_HighAlrm_Snd4.Maximum Then Val16 = TrckBr_HighAlrm_Snd4.Maximum
            If Val16 < TrckBr_HighAlrm_Snd4.Minimum Then Val16 = TrckBr_HighAlrm_Snd4.Minimum
            TrckBr_HighAlrm_Snd4.Value = Val16
            Mltply = CDec(Val16)
            NumUpDwn_HighAlrm_Snd4.Value = Mltply / 10
         End If
         If ChckBx_HighWarnEnb_Snd4.Checked Then
            Val16 = CnfgSnd23Prm.Snd3HighWarnLim
            If Val16 > TrckBr_HighWarn_Snd4.Maximum Then Val16 = TrckBr_HighWarn_Snd4.Maximum
            If Val16 < TrckBr_HighWarn_Snd4.Minimum Then Val16 = TrckBr_HighWarn_Snd4.Minimum
            TrckBr_HighWarn_Snd4.Value = Val16
            Mltply = CDec(Val16)
            NumUpDwn_HighWarn_Snd4.Value = Mltply / 10
         End If

      Catch ex As Exception
         ' The message names this routine so a failure can be told apart from the other pages.
         If _DBG_SHOW_EXCEPTION Then
            MsgBox("SetPageSnd4Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
         End If
      End Try

   End Sub
#End Region ' Page SYST Snd4


#Region " Page SYST Snd5, Deliv/Adj only "

   ''' <summary>
   ''' Page 5 reads the Snd4 fields of CnfgSnd45Prm into SndTable slot SndPartNmbr + 2.
   ''' </summary>
   Private Sub SetPageSnd5Config()

      Dim SndIndex As Int32
      Dim ID As UShort
      Dim ActvData As SndTypDataPars
      Dim StrInpTyp As String
      Dim Mltply As Decimal
      Dim Val16 As Int16

      Try
         ' For any DeviceType other than 1 nothing on this page is touched, and its SndTable slot
         ' and controls keep their earlier contents.
         If (DeviceType = 1) Then
            ID = CnfgSnd45Prm.Snd4TypParam
            ActvData = ParseSndData(ID)
            SetCmbBxIndex(CmbBx_SndTyp_Snd5, ActvData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd5, ActvData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd5, ActvData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd5, ActvData.AlarmOpn)


            ' The table layout matches the other pages: two consecutive elements of Snd4Table per
            ' point.
            For SndIndex = 0 To cParmVal - 1
               ModBusRam.SndUsr_Define(SndIndex, 0) = CnfgSnd45Prm.Snd4Table(2 * SndIndex)
               ModBusRam.SndUsr_Define(SndIndex, 1) = CnfgSnd45Prm.Snd4Table(2 * SndIndex + 1)
            Next SndIndex

            For SndIndex = 0 To cParmVal - 1
               SndTable(SndPartNmbr + 2, SndIndex, 0) = ModBusRam.SndUsr_Define(SndIndex, 0)
               SndTable(SndPartNmbr + 2, SndIndex, 1) = ModBusRam.SndUsr_Define(SndIndex, 1)
            Next SndIndex
            ' Called inside the DeviceType branch, so the slot's controls are sized only for that
            ' device type.
            SetMaxValSndCntrl(SndPartNmbr + 2)

            StrInpTyp = CompareSender(listOfSenderValuesDict, cParmVal, SndTable, SndPartNmbr + 2, CmbBx_SndTyp_Snd5.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd5.SelectedItem = StrInpTyp
            MskdTxtBx_SndName_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4NameStr)
            MskdTxtBx_LowAlrm_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4HighAlrmStr)

            If ActvData.LoAlrm = 1 Then
               ChckBx_LowAlrmEnb_Snd5.Checked = True
            Else
               ChckBx_LowAlrmEnb_Snd5.Checked = False
            End If
            If ActvData.LoWarn = 1 Then
               ChckBx_LowWarnEnb_Snd5.Checked = True
            Else
               ChckBx_LowWarnEnb_Snd5.Checked = False
            End If
            If ActvData.HiAlrm = 1 Then
               ChckBx_HighAlrmEnb_Snd5.Checked = True
            Else
               ChckBx_HighAlrmEnb_Snd5.Checked = False
            End If
            If ActvData.HiWarn = 1 Then
               ChckBx_HighWarnEnb_Snd5.Checked = True
            Else
               ChckBx_HighWarnEnb_Snd5.Checked = False
            End If
            Mltply = 0
            Val16 = 0
            If ChckBx_LowAlrmEnb_Snd5.Checked Then
               ' Negative stored limits follow the same path: a stored -20 shows as -2.0, provided
               ' the track bar's Minimum allows it; otherwise it is raised to Minimum first.
               Val16 = CnfgSnd45Prm.Snd4LowAlrmLim
               If Val16 > TrckBr_LowAlrm_Snd5.Maximum Then Val16 = TrckBr_LowAlrm_Snd5.Maximum
               If Val16 < TrckBr_LowAlrm_Snd5.Minimum Then Val16 = TrckBr_LowAlrm_Snd5.Minimum
               TrckBr_LowAlrm_Snd5.Value = Val16
               Mltply = CDec(Val16)
               NumUpDwn_LowAlrm_Snd5.Value = Mltply / 10
            End If
            If ChckBx_LowWarnEnb_Snd5.Checked Then
               Val16 = CnfgSnd45Prm.Snd4LowWarnLim
               If Val16 > TrckBr_LowWarn_Snd5.Maximum Then Val16 = TrckBr_LowWarn_Snd5.Maximum
               If Val16 < TrckBr_LowWarn_Snd5.Minimum Then Val16 = TrckBr_LowWarn_Snd5.Minimum
               TrckBr_LowWarn_Snd5.Value = Val16
               Mltply = CDec(Val16)
               NumUpDwn_LowWarn_Snd5.Value = Mltply / 10
            End If
            If ChckBx_HighAlrmEnb_Snd5.Checked Then
               Val16 = CnfgSnd45Prm.Snd4HighAlrmLim
               If Val16 > TrckBr_HighAlrm_Snd5.Maximum Then Val16 = TrckBr_HighAlrm_Snd5.Maximum
               If Val16 < TrckBr_HighAlrm_Snd5.Minimum Then Val16 = TrckBr_HighAlrm_Snd5.Minimum
               TrckBr_HighAlrm_Snd5.Value = Val16
               Mltply = CDec(Val16)
               NumUpDwn_HighAlrm_Snd5.Value = Mltply / 10
            End If
            If ChckBx_HighWarnEnb_Snd5.Checked Then
               Val16 = CnfgSnd45Prm.Snd4HighWarnLim
               If Val16 > TrckBr_HighWarn_Snd5.Maximum Then Val16 = TrckBr_HighWarn_Snd5.Maximum
               If Val16 < TrckBr_HighWarn_Snd5.Minimum Then Val16 = TrckBr_HighWarn_Snd5.Minimum
               TrckBr_HighWarn_Snd5.Value = Val16
               Mltply = CDec(Val16)
               NumUpDwn_HighWarn_Snd5.Value = Mltply / 10
            End If
         End If
      Catch ex As Exception
         If _DBG_SHOW_EXCEPTION Then
            MsgBox("SetPageSnd5Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
         End If
      End Try

   End Sub
#End Region ' Page SYST Snd5


#Region " Page SYST Snd6, Deliv/Adj only "

   ''' <summary>
   ''' Page 6 mirrors page 5, using the Snd5 fields of CnfgSnd45Prm and slot SndPartNmbr + 3 under
   ''' the same DeviceType condition.
   ''' </summary>
   Private Sub SetPageSnd6Config()

      Dim SndIndex As Int32
      Dim ID As UShort
      Dim ActvData As SndTypDataPars
      Dim StrInpTyp As String
      Dim Mltply As Decimal
      Dim Val16 As Int16

      Try
         If (DeviceType = 1) Then

            ID = CnfgSnd45Prm.Snd5TypParam
            ActvData = ParseSndData(ID)
            SetCmbBxIndex(CmbBx_SndTyp_Snd6, ActvData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd6, ActvData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd6, ActvData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd6, ActvData.AlarmOpn)


            ' This is the last page routine in this file to write SndUsr_Define, so after a full
            ' pass over pages 3 to 6 it holds sender 6's table.
            For SndIndex = 0 To cParmVal - 1
               ModBusRam.SndUsr_Define(SndIndex, 0) = CnfgSnd45Prm.Snd5Table(2 * SndIndex)
               ModBusRam.SndUsr_Define(SndIndex, 1) = CnfgSnd45Prm.Snd5Table(2 * SndIndex + 1)
            Next SndIndex

            For SndIndex = 0 To cParmVal - 1
               SndTable(SndPartNmbr + 3, SndIndex, 0) = ModBusRam.SndUsr_Define(SndIndex, 0)
               SndTable(SndPartNmbr + 3, SndIndex, 1) = ModBusRam.SndUsr_Define(SndIndex, 1)
            Next SndIndex
            SetMaxValSndCntrl(SndPartNmbr + 3)

            ' Slot SndPartNmbr + 3 and CmbBx_SndTyp_Snd6 must stay paired, as on every page, so
            ' the match uses this sender's own table and type.
            StrInpTyp = CompareSender(listOfSenderValuesDict, cParmVal, SndTable, SndPartNmbr + 3, CmbBx_SndTyp_Snd6.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd6.SelectedItem = StrInpTyp
            MskdTxtBx_SndName_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5NameStr)
            MskdTxtBx_LowAlrm_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5HighAlrmStr)

            If ActvData.LoAlrm = 1 Then
               ChckBx_LowAlrmEnb_Snd6.Checked = True
            Else
               ChckBx_LowAlrmEnb_Snd6.Checked = False
            End If
            If ActvData.LoWarn = 1 Then
               ChckBx_LowWarnEnb_Snd6.Checked = True
            Else
               ChckBx_LowWarnEnb_Snd6.Checked = False
            End If
            If ActvData.HiAlrm = 1 Then
               ChckBx_HighAlrmEnb_Snd6.Checked = True
            Else
               ChckBx_HighAlrmEnb_Snd6.Checked = False
            End If
            If ActvData.HiWarn = 1 Then
               ChckBx_HighWarnEnb_Snd6.Checked = True
            Else
               ChckBx_HighWarnEnb_Snd6.Checked = False
            End If
            Mltply = 0
            Val16 = 0
            ' Only the enabled limits are written; each is clamped to its own track bar's Minimum
            ' and Maximum before the scaled value reaches the numeric box.
            If ChckBx_LowAlrmEnb_Snd6.Checked Then
               Val16 = CnfgSnd45Prm.Snd5LowAlrmLim
               If Val16 > TrckBr_LowAlrm_Snd6.Maximum Then Val16 = TrckBr_LowAlrm_Snd6.Maximum
               If Val16 < TrckBr_LowAlrm_Snd6.Minimum Then Val16 = TrckBr_LowAlrm_Snd6.Minimum
               TrckBr_LowAlrm_Snd6.Value = Val16
               Mltply = CDec(Val16)
               NumUpDwn_LowAlrm_Snd6.Value = Mltply / 10
            End If
            If ChckBx_LowWarnEnb_Snd6.Checked Then
               Val16 = CnfgSnd45Prm.Snd5LowWarnLim
               If Val16 > TrckBr_LowWarn_Snd6.Maximum Then Val16 = TrckBr_LowWarn_Snd6.Maximum
               If Val16 < TrckBr_LowWarn_Snd6.Minimum Then Val16 = TrckBr_LowWarn_Snd6.Minimum
               TrckBr_LowWarn_Snd6.Value = Val16
               Mltply = CDec(Val16)
               NumUpDwn_LowWarn_Snd6.Value = Mltply / 10
            End If
            If ChckBx_HighAlrmEnb_Snd6.Checked Then
               Val16 = CnfgSnd45Prm.Snd5HighAlrmLim
               If Val16 > TrckBr_HighAlrm_Snd6.Maximum Then Val16 = TrckBr_HighAlrm_Snd6.Maximum
               If Val16 < TrckBr_HighAlrm_Snd6.Minimum Then Val16 = TrckBr_HighAlrm_Snd6.Minimum
               TrckBr_HighAlrm_Snd6.Value = Val16
               Mltply = CDec(Val16)
               NumUpDwn_HighAlrm_Snd6.Value = Mltply / 10
            End If
            If ChckBx_HighWarnEnb_Snd6.Checked Then
               Val16 = CnfgSnd45Prm.Snd5HighWarnLim
               If Val16 > TrckBr_HighWarn_Snd6.Maximum Then Val16 = TrckBr_HighWarn_Snd6.Maximum
               If Val16 < TrckBr_HighWarn_Snd6.Minimum Then Val16 = TrckBr_HighWarn_Snd6.Minimum
               TrckBr_HighWarn_Snd6.Value = Val16
               Mltply = CDec(Val16)
               NumUpDwn_HighWarn_Snd6.Value = Mltply / 10
            End If
         End If
      Catch ex As Exception
         ' As on the other pages, the message box appears only with the debug switch on.
         If _DBG_SHOW_EXCEPTION Then
            MsgBox("SetPageSnd6Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
         End If
      End Try
   End Sub
#End Region ' Page SYST Snd6


#End Region  ' D700 MK2 Sender

End Class
End Namespace
