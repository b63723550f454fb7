' Loads the stored settings of senders 3 to 6 into their setup-page controls, with one method per
' sender that follows the same sequence. Each method unpacks the sender's type word with
' ParseSndData, fills its combo boxes and copies its 16-row definition table into the shared
' SndTable. It then lets CompareSender pick the matching input type and fills the name and alarm
' text boxes, enable check boxes, track bars and numeric boxes. Senders 3 and 4 read CnfgSnd23Prm
' and senders 5 and 6 read CnfgSnd45Prm, each using field names numbered one lower than the
' sender. Senders 5 and 6 load only when DeviceType equals 1.
Option Explicit On

Imports System
Imports System.IO.IsolatedStorage
Imports System.Math
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Management
Imports D9001D.MainControlModule
Imports D9001D.ModBusRam
Imports D9001D.LogON
Imports D9001D.MainFrm

Namespace D9001D
Partial Public Class MainFrmm
    Inherits Form

#Region " ========== PAGE 1 - SETUP - SENDERS: ========== "


#Region " ==================== SENDER 3 CONTROL PANEL : ==================== "

    ''' <summary>
    ''' Fills every sender 3 control from CnfgSnd23Prm. The combo boxes are set first because
    ''' CompareSender later reads CmbBx_SndTyp_Snd3.SelectedIndex. SndTable slot 2 must also be
    ''' filled before SetMaxValSndCntrl and CompareSender run, since both are passed that slot.
    ''' </summary>
    Private Sub SetPageSnd3Config()

        ' Any exception stops the remaining steps, so controls set before the failure keep their
        ' new values and later ones keep their old values.
        Try
            '----------------------------------------------------------------------' 
            ' ==> SET Snd3TypParam:' 
            Dim Snd3TypParam As UInt16
            Dim SndTypData As SndTypDataPars
            ' Sender 3 reads the fields named Snd2, and SndTable uses slot 2 below. Sender numbers
            ' are one higher than both the field numbers and the table slot.
            Snd3TypParam = CnfgSnd23Prm.Snd2TypParam '  --> Snd3TypParam' 
            ' ParseSndData splits the packed 16-bit type word into separate fields. Those fields
            ' drive the four combo boxes and the four alarm check boxes below.
            SndTypData = ParseSndData(Snd3TypParam)
            ' CmbBx_SndTyp_Snd3 must get its index before CompareSender runs, because its
            ' SelectedIndex is one of CompareSender's inputs.
            Me.SetCmbBxIndex(CmbBx_SndTyp_Snd3, SndTypData.SndTyp)
            Me.SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, SndTypData.AlarmLvl)
            Me.SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, SndTypData.AlarmHnd)
            Me.SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, SndTypData.AlarmOpn)
            '----------------------------------------------------------------------'

            '----------------------------------------------------------------------'
            '==> SET InputTyp : - Matching value to Sender table:'
            '----------------------------------------------------------------------'

            '-------> Set SndUsr_Define array from Snd3DefineTable:'
            For temp_sn As Integer = 0 To 15
                ' The stored table is flat: row i takes elements 2*i and 2*i+1, so 16 rows use
                ' elements 0 to 31. For example, row 3 reads elements 6 and 7. SndUsr_Define is
                ' shared scratch space that every sender method overwrites.
                SndUsr_Define(temp_sn, 0) = CnfgSnd23Prm.Snd2Table(2 * temp_sn)
                SndUsr_Define(temp_sn, 1) = CnfgSnd23Prm.Snd2Table(2 * temp_sn + 1)
            Next

            '-------> Set SndTable from SndUsr_Define (this is like copy):'
            For index As Integer = 0 To 15
                ' Copies the 16 pairs into SndTable slot 2. Later code reads this slot, not the
                ' scratch array, which the next sender method will overwrite.
                SndTable(2, index, 0) = SndUsr_Define(index, 0)
                SndTable(2, index, 1) = SndUsr_Define(index, 1)
            Next
            ' Runs only after slot 2 has been filled, because it is passed that slot number.
            SetMaxValSndCntrl(2)

            '-------> Compare Snd3 ValueTag with sender table:'
            Dim Snd3ValueTag As String
            ' Passes 16 as the row count, slot 2 of SndTable and the sender type just selected.
            ' The returned string is then used directly as the input-type combo box item.
            Snd3ValueTag = CompareSender(listOfSenderValuesDict, 16, SndTable, 2, CmbBx_SndTyp_Snd3.SelectedIndex,
                                         allSenderTypeDict, allSenderDict)
            ' The input-type combo box is matched by item value, not by index, so the string must
            ' equal one of its items exactly.
            CmbBx_InpTyp_Snd3.SelectedItem = Snd3ValueTag

            '----------------------------------------------------------------------'
            '==> SET Snd3Name:'
            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)

            '----------------------------------------------------------------------'
            '==> SET Snd3AlarmLimits:'
            '-------> Set Snd3AlarmLimits from ParpData variable' 
            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
            ' The alarm text boxes show the stored strings through ChrToStr. The numeric limits
            ' for the track bars are read separately below.
            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)

            '----------------------------------------------------------------------'
            '==> SET Snd3AlarmBits:'
            If (SndTypData.LoAlrm = 1) Then ChckBx_LowAlrmEnb_Snd3.Checked = True Else ChckBx_LowAlrmEnb_Snd3.Checked = False
            ' A check box is ticked only when its flag equals exactly 1; any other value leaves it
            ' cleared. Setting Checked raises CheckedChanged, so any handler for it runs before
            ' the limits below are loaded.
            If (SndTypData.LoWarn = 1) Then ChckBx_LowWarnEnb_Snd3.Checked = True Else ChckBx_LowWarnEnb_Snd3.Checked = False
            If (SndTypData.HiAlrm = 1) Then ChckBx_HighAlrmEnb_Snd3.Checked = True Else ChckBx_HighAlrmEnb_Snd3.Checked = False
            If (SndTypData.HiWarn = 1) Then ChckBx_HighWarnEnb_Snd3.Checked = True Else ChckBx_HighWarnEnb_Snd3.Checked = False

            '==> SET TRACKBARS and NumericUpDowns:'
            Dim TempDec As Decimal = 0
            ' The stored limits are read into Int16. TempDec is a Decimal, so the division by 10
            ' below is done in decimal arithmetic.
            Dim TempVal As Int16 = 0
            '-------> LowAlarm:'
            If (ChckBx_LowAlrmEnb_Snd3.Checked) Then
                TempVal = CnfgSnd23Prm.Snd2LowAlrmLim
                ' The stored limit is clamped into the track bar's range before assignment. For
                ' example, a raw 253 with Maximum 200 becomes 200. A limit whose check box is
                ' cleared skips this block, so that track bar and numeric box keep their earlier
                ' values.
                If (TempVal > TrckBr_LowAlrm_Snd3.Maximum) Then TempVal = TrckBr_LowAlrm_Snd3.Maximum
                If (TempVal < TrckBr_LowAlrm_Snd3.Minimum) Then TempVal = TrckBr_LowAlrm_Snd3.Minimum
                TrckBr_LowAlrm_Snd3.Value = TempVal
                TempDec = TempVal
                ' The numeric box shows the clamped raw value divided by 10, with one decimal
                ' place. For example, 200 shows as 20.0 and 37 as 3.7. A value outside the numeric
                ' box's own range throws and lands in the Catch.
                NumUpDwn_LowAlrm_Snd3.Value = TempDec / 10
            End If
            '-------> LowWarning:'
            If (ChckBx_LowWarnEnb_Snd3.Checked) Then
                TempVal = CnfgSnd23Prm.Snd2LowWarnLim
                If (TempVal > TrckBr_LowWarn_Snd3.Maximum) Then TempVal = TrckBr_LowWarn_Snd3.Maximum
                If (TempVal < TrckBr_LowWarn_Snd3.Minimum) Then TempVal = TrckBr_LowWarn_Snd3.Minimum
                TrckBr_LowWarn_Snd3.Value = TempVal
                TempDec = TempVal
                NumUpDwn_LowWarn_Snd3.Value = TempDec / 10
            End If
            '-------> HighAlarm:'
            If (ChckBx_HighAlrmEnb_Snd3.Checked) Then
                TempVal = CnfgSnd23Prm.Snd2HighAlrmLim
                If (TempVal > TrckBr_HighAlrm_Snd3.Maximum) Then TempVal = TrckBr_HighAlrm_Snd3.Maximum
                If (TempVal < TrckBr_HighAlrm_Snd3.Minimum) Then TempVal = TrckBr_HighAlrm_Snd3.Minimum
                TrckBr_HighAlrm_Snd3.Value = TempVal
                TempDec = TempVal
                ' Same clamp and divide-by-10 steps as the low alarm, applied to the high-alarm
                ' limit.
                NumUpDwn_HighAlrm_Snd3.Value = TempDec / 10
            End If
            '-------> HighWarning:'
            If (ChckBx_HighWarnEnb_Snd3.Checked) Then
                TempVal = CnfgSnd23Prm.Snd2HighWarnLim
                If (TempVal > TrckBr_HighWarn_Snd3.Maximum) Then TempVal = TrckBr_HighWarn_Snd3.Maximum
                If (TempVal < TrckBr_HighWarn_Snd3.Minimum) Then TempVal = TrckBr_HighWarn_Snd3.Minimum
                TrckBr_HighWarn_Snd3.Value = TempVal
                TempDec = TempVal
                ' Like the other three limits, this step runs only when its enable check box was
                ' ticked from the HiWarn flag above.
                NumUpDwn_HighWarn_Snd3.Value = TempDec / 10
            End If

        Catch ex As Exception
            ' Shows the method name and the exception message. The exception is not rethrown, so
            ' the caller continues with the page partly loaded.
            MsgBox("SetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region

#Region " ==================== SENDER 4 CONTROL PANEL : ==================== "

    ''' <summary>
    ''' Fills every sender 4 control from CnfgSnd23Prm. It follows the same order as sender 3 but
    ''' uses the Snd3 fields and SndTable slot 3.
    ''' </summary>
    Private Sub SetPageSnd4Config()

        Try
            '----------------------------------------------------------------------' 
            ' ==> SET Snd4TypParam:' 
            Dim Snd4TypParam As UInt16
            Dim ParpData As SndTypDataPars
            ' Sender 4 takes the Snd3 fields of the same structure that sender 3 reads its Snd2
            ' fields from.
            Snd4TypParam = CnfgSnd23Prm.Snd3TypParam ' --> Snd4TypParam' 
            ' ParpData holds the unpacked type fields that feed the combo boxes here and the alarm
            ' check boxes further down.
            ParpData = ParseSndData(Snd4TypParam)
            Me.SetCmbBxIndex(CmbBx_SndTyp_Snd4, ParpData.SndTyp)
            Me.SetCmbBxIndex(CmbBx_AlrmTyp_Snd4, ParpData.AlarmLvl)
            Me.SetCmbBxIndex(CmbBx_AlrmHndl_Snd4, ParpData.AlarmHnd)
            Me.SetCmbBxIndex(CmbBx_OpnAlrm_Snd4, ParpData.AlarmOpn)
            '----------------------------------------------------------------------'

            '----------------------------------------------------------------------'
            '==> SET InputTyp : - Matching value to Sender table:'
            '----------------------------------------------------------------------'

            '-------> Set SndUsr_Define array from Snd4DefineTable:'
            For temp_sn As Integer = 0 To 15
                ' Rebuilds the 16 rows from the flat Snd3Table using element pairs 2*i and 2*i+1.
                ' This overwrites whatever sender 3 left in SndUsr_Define.
                SndUsr_Define(temp_sn, 0) = CnfgSnd23Prm.Snd3Table(2 * temp_sn)
                SndUsr_Define(temp_sn, 1) = CnfgSnd23Prm.Snd3Table(2 * temp_sn + 1)
            Next

            '-------> Set SndTable from SndUsr_Define (this is like copy):'
            For index As Integer = 0 To 15
                ' Copies the 16 rows into SndTable slot 3, which holds sender 4's rows.
                SndTable(3, index, 0) = SndUsr_Define(index, 0)
                SndTable(3, index, 1) = SndUsr_Define(index, 1)
            Next
            ' Must follow the copy into slot 3, since it works from that slot.
            SetMaxValSndCntrl(3)

            '-------> Compare Snd4 ValueTag with sender table:'
            Dim Snd4ValueTag As String
            ' Matches against slot 3 using the sender type index just set on CmbBx_SndTyp_Snd4.
            ' Changing the order of these steps would compare against an old selection.
            Snd4ValueTag = CompareSender(listOfSenderValuesDict, 16, SndTable, 3, CmbBx_SndTyp_Snd4.SelectedIndex,
                                         allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd4.SelectedItem = Snd4ValueTag

            '----------------------------------------------------------------------'
            '==> SET Snd4Name:'
            MskdTxtBx_SndName_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3NameStr)

            '----------------------------------------------------------------------'
            '==> SET Snd4AlarmLimits:'
            '-------> Set Snd4AlarmLimits from ParpData variable:'
            MskdTxtBx_LowAlrm_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3HighAlrmStr)

            '----------------------------------------------------------------------'
            '==> SET Snd4AlarmBits:'
            If (ParpData.LoAlrm = 1) Then ChckBx_LowAlrmEnb_Snd4.Checked = True Else ChckBx_LowAlrmEnb_Snd4.Checked = False
            ' Only a flag value of exactly 1 ticks a box. Each tick decides whether its limit
            ' block below runs.
            If (ParpData.LoWarn = 1) Then ChckBx_LowWarnEnb_Snd4.Checked = True Else ChckBx_LowWarnEnb_Snd4.Checked = False
            If (ParpData.HiAlrm = 1) Then ChckBx_HighAlrmEnb_Snd4.Checked = True Else ChckBx_HighAlrmEnb_Snd4.Checked = False
            If (ParpData.HiWarn = 1) Then ChckBx_HighWarnEnb_Snd4.Checked = True Else ChckBx_HighWarnEnb_Snd4.Checked = False

            '==> SET TRACKBARS and NumericUpDowns:'
            Dim TempDec As Decimal = 0
            Dim TempVal As Int16 = 0
            '-------> LowAlarm:'
            If (ChckBx_LowAlrmEnb_Snd4.Checked) Then
                ' The low-alarm limit is loaded only when its check box is ticked.
                TempVal = CnfgSnd23Prm.Snd3LowAlrmLim
                ' Clamping to Minimum and Maximum keeps the TrackBar.Value assignment from
                ' throwing on an out-of-range stored number.
                If (TempVal > TrckBr_LowAlrm_Snd4.Maximum) Then TempVal = TrckBr_LowAlrm_Snd4.Maximum
                If (TempVal < TrckBr_LowAlrm_Snd4.Minimum) Then TempVal = TrckBr_LowAlrm_Snd4.Minimum
                TrckBr_LowAlrm_Snd4.Value = TempVal
                TempDec = TempVal
                ' The numeric box shows one tenth of the raw value. For example, a clamped 150
                ' shows as 15.0.
                NumUpDwn_LowAlrm_Snd4.Value = TempDec / 10
            End If
            '-------> LowWarning:'
            If (ChckBx_LowWarnEnb_Snd4.Checked) Then
                TempVal = CnfgSnd23Prm.Snd3LowWarnLim
                If (TempVal > TrckBr_LowWarn_Snd4.Maximum) Then TempVal = TrckBr_LowWarn_Snd4.Maximum
                If (TempVal < TrckBr_LowWarn_Snd4.Minimum) Then TempVal = TrckBr_LowWarn_Snd4.Minimum
                TrckBr_LowWarn_Snd4.Value = TempVal
                TempDec = TempVal
                NumUpDwn_LowWarn_Snd4.Value = TempDec / 10
            End If
            '-------> HighAlarm:'
            If (ChckBx_HighAlrmEnb_Snd4.Checked) Then
                ' Same clamp and scale for the high-alarm limit.
                TempVal = CnfgSnd23Prm.Snd3HighAlrmLim
                If (TempVal > TrckBr_HighAlrm_Snd4.Maximum) Then TempVal = TrckBr_HighAlrm_Snd4.Maximum
                If (TempVal < TrckBr_HighAlrm_Snd4.Minimum) Then TempVal = TrckBr_HighAlrm_Snd4.Minimum
                TrckBr_HighAlrm_Snd4.Value = TempVal
                TempDec = TempVal
                NumUpDwn_HighAlrm_Snd4.Value = TempDec / 10
            End If
            '-------> HighWarning:'
            If (ChckBx_HighWarnEnb_Snd4.Checked) Then
                ' The high-warning limit loads under the same rule, only when its box is ticked.
                TempVal = CnfgSnd23Prm.Snd3HighWarnLim
                If (TempVal > TrckBr_HighWarn_Snd4.Maximum) Then TempVal = TrckBr_HighWarn_Snd4.Maximum
                If (TempVal < TrckBr_HighWarn_Snd4.Minimum) Then TempVal = TrckBr_HighWarn_Snd4.Minimum
                TrckBr_HighWarn_Snd4.Value = TempVal
                TempDec = TempVal
                NumUpDwn_HighWarn_Snd4.Value = TempDec / 10
            End If

        Catch ex As Exception
            ' Reports the failure in a message box and returns. Steps after the failing line are
            ' not run.
            MsgBox("SetPageSnd4Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region

#Region " ==================== SENDER 5 CONTROL PANEL : ==================== "

    ''' <summary>
    ''' Fills the sender 5 controls from CnfgSnd45Prm, using the Snd4 fields and SndTable slot 4.
    ''' The whole body is inside a DeviceType = 1 check, so for any other device type the controls
    ''' are left untouched.
    ''' </summary>
    Private Sub SetPageSnd5Config()

        ' The DeviceType check inside sits within the Try, so an exception from any step is still
        ' reported below.
        Try

            '--------------------------------------------------------------------------'
            If (DeviceType = 1) Then
                '----------------------------------------------------------------------' 
                ' ==> SET Snd5TypParam:' 
                Dim Snd5TypParam As UInt16
                Dim ParpData As SndTypDataPars
                ' Sender 5 reads the Snd4 fields of CnfgSnd45Prm, the first of two senders stored
                ' in that structure.
                Snd5TypParam = CnfgSnd45Prm.Snd4TypParam '  --> Snd5TypParam' 
                ' The unpacked fields are kept in ParpData for the combo boxes and the four alarm
                ' check boxes.
                ParpData = ParseSndData(Snd5TypParam)
                Me.SetCmbBxIndex(CmbBx_SndTyp_Snd5, ParpData.SndTyp)
                Me.SetCmbBxIndex(CmbBx_AlrmTyp_Snd5, ParpData.AlarmLvl)
                Me.SetCmbBxIndex(CmbBx_AlrmHndl_Snd5, ParpData.AlarmHnd)
                Me.SetCmbBxIndex(CmbBx_OpnAlrm_Snd5, ParpData.AlarmOpn)
                '----------------------------------------------------------------------'

                '----------------------------------------------------------------------'
                '==> SET InputTyp : - Matching value to Sender table:'
                '----------------------------------------------------------------------'

                '-------> Set SndUsr_Define array from Snd5DefineTable:'
                For temp_sn As Integer = 0 To 15
                    ' Same pairing as the other senders: row i gets elements 2*i and 2*i+1 of
                    ' Snd4Table.
                    SndUsr_Define(temp_sn, 0) = CnfgSnd45Prm.Snd4Table(2 * temp_sn)
                    SndUsr_Define(temp_sn, 1) = CnfgSnd45Prm.Snd4Table(2 * temp_sn + 1)
                Next

                '-------> Set SndTable from SndUsr_Define (this is like copy):'
                For index As Integer = 0 To 15
                    ' Slot 4 of SndTable holds sender 5's 16 rows once this loop finishes.
                    SndTable(4, index, 0) = SndUsr_Define(index, 0)
                    SndTable(4, index, 1) = SndUsr_Define(index, 1)
                Next
                ' Called after slot 4 is complete, matching the order used for the other senders.
                SetMaxValSndCntrl(4)

                '-------> Compare Snd5 ValueTag with sender table:'
                Dim Snd5ValueTag As String
                ' CompareSender is given slot 4 and the sender type just placed on
                ' CmbBx_SndTyp_Snd5. Its string result selects the input-type item.
                Snd5ValueTag = CompareSender(listOfSenderValuesDict, 16, SndTable, 4, CmbBx_SndTyp_Snd5.SelectedIndex,
                                             allSenderTypeDict, allSenderDict)
                CmbBx_InpTyp_Snd5.SelectedItem = Snd5ValueTag

                '----------------------------------------------------------------------'
                '==> SET Snd5Name:'
                MskdTxtBx_SndName_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4NameStr)

                '----------------------------------------------------------------------'
                '==> SET Snd5AlarmLimits:'
                '-------> Set Snd5AlarmLimits from ParpData variable:'
                MskdTxtBx_LowAlrm_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4LowAlrmStr)
                MskdTxtBx_HighAlrm_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4HighAlrmStr)

                '----------------------------------------------------------------------'
                '==> SET Snd5AlarmBits:'
                If (ParpData.LoAlrm = 1) Then ChckBx_LowAlrmEnb_Snd5.Checked = True Else ChckBx_LowAlrmEnb_Snd5.Checked = False
                ' A check box is ticked only when its flag equals 1. Each tick controls whether
                ' the matching track bar block below runs.
                If (ParpData.LoWarn = 1) Then ChckBx_LowWarnEnb_Snd5.Checked = True Else ChckBx_LowWarnEnb_Snd5.Checked = False
                If (ParpData.HiAlrm = 1) Then ChckBx_HighAlrmEnb_Snd5.Checked = True Else ChckBx_HighAlrmEnb_Snd5.Checked = False
                If (ParpData.HiWarn = 1) Then ChckBx_HighWarnEnb_Snd5.Checked = True Else ChckBx_HighWarnEnb_Snd5.Checked = False

                '==> SET TRACKBARS and NumericUpDowns:'
                Dim TempDec As Decimal = 0
                Dim TempVal As Int16 = 0
                '-------> LowAlarm:'
                If (ChckBx_LowAlrmEnb_Snd5.Checked) Then
                    ' Stored limit, clamped below to the track bar's own Minimum and Maximum.
                    TempVal = CnfgSnd45Prm.Snd4LowAlrmLim
                    If (TempVal > TrckBr_LowAlrm_Snd5.Maximum) Then TempVal = TrckBr_LowAlrm_Snd5.Maximum
                    If (TempVal < TrckBr_LowAlrm_Snd5.Minimum) Then TempVal = TrckBr_LowAlrm_Snd5.Minimum
                    TrckBr_LowAlrm_Snd5.Value = TempVal
                    TempDec = TempVal
                    ' Decimal division by 10 gives one decimal place. For example, a raw −25 shows
                    ' as −2.5 if both controls allow negative values.
                    NumUpDwn_LowAlrm_Snd5.Value = TempDec / 10
                End If
                '-------> LowWarning:'
                If (ChckBx_LowWarnEnb_Snd5.Checked) Then
                    TempVal = CnfgSnd45Prm.Snd4LowWarnLim
                    If (TempVal > TrckBr_LowWarn_Snd5.Maximum) Then TempVal = TrckBr_LowWarn_Snd5.Maximum
                    If (TempVal < TrckBr_LowWarn_Snd5.Minimum) Then TempVal = TrckBr_LowWarn_Snd5.Minimum
                    TrckBr_LowWarn_Snd5.Value = TempVal
                    TempDec = TempVal
                    NumUpDwn_LowWarn_Snd5.Value = TempDec / 10
                End If
                '-------> HighAlarm:'
                If (ChckBx_HighAlrmEnb_Snd5.Checked) Then
                    ' Same clamp and scale steps, applied to the high-alarm limit.
                    TempVal = CnfgSnd45Prm.Snd4HighAlrmLim
                    If (TempVal > TrckBr_HighAlrm_Snd5.Maximum) Then TempVal = TrckBr_HighAlrm_Snd5.Maximum
                    If (TempVal < TrckBr_HighAlrm_Snd5.Minimum) Then TempVal = TrckBr_HighAlrm_Snd5.Minimum
                    TrckBr_HighAlrm_Snd5.Value = TempVal
                    TempDec = TempVal
                    NumUpDwn_HighAlrm_Snd5.Value = TempDec / 10
                End If
                '-------> HighWarning:'
                If (ChckBx_HighWarnEnb_Snd5.Checked) Then
                    ' The high-warning block, like the other three, is skipped when its check box
                    ' is cleared.
                    TempVal = CnfgSnd45Prm.Snd4HighWarnLim
                    If (TempVal > TrckBr_HighWarn_Snd5.Maximum) Then TempVal = TrckBr_HighWarn_Snd5.Maximum
                    If (TempVal < TrckBr_HighWarn_Snd5.Minimum) Then TempVal = TrckBr_HighWarn_Snd5.Minimum
                    TrckBr_HighWarn_Snd5.Value = TempVal
                    TempDec = TempVal
                    NumUpDwn_HighWarn_Snd5.Value = TempDec / 10
                End If

            End If
            '--------------------------------------------------------------------------'

        Catch ex As Exception
            ' Errors are shown in a message box and not rethrown.
            MsgBox("SetPageSnd5Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region

#Region " ==================== SENDER 6 CONTROL PANEL : ==================== "

    ''' <summary>
    ''' Fills the sender 6 controls from the Snd5 fields of CnfgSnd45Prm and SndTable slot 5. As
    ''' with sender 5, it does this only when DeviceType equals 1.
    ''' </summary>
    Private Sub SetPageSnd6Config()

        Try

            '--------------------------------------------------------------------------'
            If (DeviceType = 1) Then
                '----------------------------------------------------------------------' 
                ' ==> SET Snd6TypParam:' 
                Dim Snd6TypParam As UInt16
                Dim ParpData As SndTypDataPars
                ' Sender 6 reads the Snd5 fields, the second sender stored in CnfgSnd45Prm.
                Snd6TypParam = CnfgSnd45Prm.Snd5TypParam ' --> Snd6TypParam' 
                ' The type word is unpacked once, and the same result feeds both the combo boxes
                ' and the alarm check boxes.
                ParpData = ParseSndData(Snd6TypParam)
                Me.SetCmbBxIndex(CmbBx_SndTyp_Snd6, ParpData.SndTyp)
                Me.SetCmbBxIndex(CmbBx_AlrmTyp_Snd6, ParpData.AlarmLvl)
                Me.SetCmbBxIndex(CmbBx_AlrmHndl_Snd6, ParpData.AlarmHnd)
                Me.SetCmbBxIndex(CmbBx_OpnAlrm_Snd6, ParpData.AlarmOpn)
                '----------------------------------------------------------------------' 

                '----------------------------------------------------------------------'
                '==> SET InputTyp : - Matching value to Sender table:'
                '----------------------------------------------------------------------'

                '-------> Set SndUsr_Define array from Snd6DefineTable:'
                For temp_sn As Integer = 0 To 15
                    ' Rebuilds the 16 rows from the flat Snd5Table, two elements per row.
                    SndUsr_Define(temp_sn, 0) = CnfgSnd45Prm.Snd5Table(2 * temp_sn)
                    SndUsr_Define(temp_sn, 1) = CnfgSnd45Prm.Snd5Table(2 * temp_sn + 1)
                Next

                '-------> Set SndTable from SndUsr_Define (this is like copy):'
                For index As Integer = 0 To 15
                    ' SndTable slot 5 is the last slot this file fills.
                    SndTable(5, index, 0) = SndUsr_Define(index, 0)
                    SndTable(5, index, 1) = SndUsr_Define(index, 1)
                Next
                ' Slot 5 must be complete before this call, since it is passed that slot.
                SetMaxValSndCntrl(5)

                '-------> Compare Snd6 ValueTag with sender table:'
                Dim Snd6ValueTag As String
                ' Looks up the input type from slot 5 and the sender type selected just above.
                Snd6ValueTag = CompareSender(listOfSenderValuesDict, 16, SndTable, 5, CmbBx_SndTyp_Snd6.SelectedIndex, allSenderTypeDict, allSenderDict)
                CmbBx_InpTyp_Snd6.SelectedItem = Snd6ValueTag
                '----------------------------------------------------------------------'
                '==> SET Snd6Name:'
                MskdTxtBx_SndName_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5NameStr)
                '----------------------------------------------------------------------'
                '==> SET Snd6AlarmLimits:'
                '-------> Set Snd6AlarmLimits from ParpData variable' 
                MskdTxtBx_LowAlrm_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5LowAlrmStr)
                MskdTxtBx_HighAlrm_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5HighAlrmStr)
                '----------------------------------------------------------------------'
                '==> SET Snd6AlarmBits:'
                If (ParpData.LoAlrm = 1) Then ChckBx_LowAlrmEnb_Snd6.Checked = True Else ChckBx_LowAlrmEnb_Snd6.Checked = False
                ' A value of exactly 1 ticks the box; any other value clears it.
                If (ParpData.LoWarn = 1) Then ChckBx_LowWarnEnb_Snd6.Checked = True Else ChckBx_LowWarnEnb_Snd6.Checked = False
                If (ParpData.HiAlrm = 1) Then ChckBx_HighAlrmEnb_Snd6.Checked = True Else ChckBx_HighAlrmEnb_Snd6.Checked = False
                If (ParpData.HiWarn = 1) Then ChckBx_HighWarnEnb_Snd6.Checked = True Else ChckBx_HighWarnEnb_Snd6.Checked = False

                '==> SET TRACKBARS and NumericUpDowns:'
                Dim TempDec As Decimal = 0
                Dim TempVal As Int16 = 0
                '-------> LowAlarm:'
                If (ChckBx_LowAlrmEnb_Snd6.Checked) Then
                    ' The low-alarm limit is loaded only when its check box is ticked.
                    TempVal = CnfgSnd45Prm.Snd5LowAlrmLim
                    If (TempVal > TrckBr_LowAlrm_Snd6.Maximum) Then TempVal = TrckBr_LowAlrm_Snd6.Maximum
                    If (TempVal < TrckBr_LowAlrm_Snd6.Minimum) Then TempVal = TrckBr_LowAlrm_Snd6.Minimum
                    TrckBr_LowAlrm_Snd6.Value = TempVal
                    TempDec = TempVal
                    ' For example, a clamped raw value of 12 shows as 1.2 in the numeric box.
                    NumUpDwn_LowAlrm_Snd6.Value = TempDec / 10
                End If
                '-------> LowWarning:'
                If (ChckBx_LowWarnEnb_Snd6.Checked) Then
                    TempVal = CnfgSnd45Prm.Snd5LowWarnLim
                    If (TempVal > TrckBr_LowWarn_Snd6.Maximum) Then TempVal = TrckBr_LowWarn_Snd6.Maximum
                    If (TempVal < TrckBr_LowWarn_Snd6.Minimum) Then TempVal = TrckBr_LowWarn_Snd6.Minimum
                    TrckBr_LowWarn_Snd6.Value = TempVal
                    TempDec = TempVal
                    NumUpDwn_LowWarn_Snd6.Value = TempDec / 10
                End If
                '-------> HighAlarm:'
                If (ChckBx_HighAlrmEnb_Snd6.Checked) Then
                    ' Same clamp and scale as the low limits.
                    TempVal = CnfgSnd45Prm.Snd5HighAlrmLim
                    If (TempVal > TrckBr_HighAlrm_Snd6.Maximum) Then TempVal = TrckBr_HighAlrm_Snd6.Maximum
                    If (TempVal < TrckBr_HighAlrm_Snd6.Minimum) Then TempVal = TrckBr_HighAlrm_Snd6.Minimum
                    TrckBr_HighAlrm_Snd6.Value = TempVal
                    TempDec = TempVal
                    NumUpDwn_HighAlrm_Snd6.Value = TempDec / 10
                End If
                '-------> HighWarning:'
                If (ChckBx_HighWarnEnb_Snd6.Checked) Then
                    ' High-warning limit, handled the same way as the other three.
                    TempVal = CnfgSnd45Prm.Snd5HighWarnLim
                    If (TempVal > TrckBr_HighWarn_Snd6.Maximum) Then TempVal = TrckBr_HighWarn_Snd6.Maximum
                    If (TempVal < TrckBr_HighWarn_Snd6.Minimum) Then TempVal = TrckBr_HighWarn_Snd6.Minimum
                    TrckBr_HighWarn_Snd6.Value = TempVal
                    TempDec = TempVal
                    NumUpDwn_HighWarn_Snd6.Value = TempDec / 10
                End If
            End If
            '--------------------------------------------------------------------------'

        Catch ex As Exception
            ' Reports any exception from the sender 6 steps in a message box. The page is left
            ' partly loaded.
            MsgBox("SetPageSnd6Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region

#End Region

End Class
End Namespace
