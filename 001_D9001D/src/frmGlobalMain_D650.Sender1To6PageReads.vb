' Reads a sender settings control and copies its values into the shared configuration structures,
' with one method per sender slot and a helper that turns a byte buffer back into a string. Each
' GetPageSndNConfig method reads the same combo boxes, check boxes, numeric spinners and masked
' text boxes from the control it is given, so only the choice of method decides where the values
' go. Senders 1 and 2 write into CnfgSnd01Prm, 3 and 4 into CnfgSnd23Prm, and 5 and 6 into
' CnfgSnd45Prm, and sender N reads plane N-1 of SndTable. Inside each method the order is alarm
' limits, then the packed type word, then the 16-row table, then the blanked and refilled text
' fields. An exception stops that sequence where it happens and leaves the fields already written
' in place.
Imports Microsoft.VisualBasic.ControlChars
Imports System
Imports System.IO.Ports
Imports ConfigStrctr
Imports ScopeStrctr
Imports GnrtrStrctr
Imports GnrlUtils

'Last Updated: April 2015
Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    'Positions of various Snd Specific Parameters

#Region "Global Main Form Procedures Part 28 (Strings and Numerics)"
    'This procedure converts a byte buffer to the equivalent string
    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String
        ' Any failure returns an empty string, including a Nothing buffer. The message is shown
        ' only when EXCEPTION_MSG_PERMISSION is set.
        Try
            ' Each byte is passed through Chr and appended, so {72, 105} gives "Hi". The result
            ' has exactly one character per byte, including any trailing padding bytes such as
            ' spaces, which are not trimmed.
            Dim StrVal As String
            Dim I As Int32
            StrVal = ""
            ' For an empty buffer the range is 0 To -1, so the body never runs and the empty
            ' starting value is returned.
            For I = 0 To ChrBuf.Length - 1
                StrVal = StrVal & Chr(ChrBuf(I))
            Next I
            Return StrVal
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then MsgBox("ChrToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return ""
        End Try
    End Function
#End Region

#Region "Global Main Form Procedures Part 21 Get Configuration Management"
    'This procedure extracts and stores snd page data in the snd configuration parameters
    Private Sub GetPageSnd1Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        ' Sender 1 is stored in the Snd0 fields of CnfgSnd01Prm and in plane 0 of SndTable, so the
        ' slot index inside the structures is one less than the sender number in the method name.
        Try
            Dim I As Integer
            Dim SndTypWrdVal As UShort
            ' SndParamData collects the combo box indices and the four enable flags, and it
            ' becomes the stored word only once every field below has been set.
            Dim SndParamData As SndTypDataPars
            Dim StrVal As Byte()

            ' SelectedIndex is stored as it is, so the configuration records the position of the
            ' chosen item in each combo box, and reordering the items changes the stored codes. A
            ' box with nothing selected gives -1.
            SndParamData.SndTyp = cntrl.CmbBx_SndTyp_Snd.SelectedIndex
            SndParamData.UnUsed = 0
            SndParamData.AlarmLvl = cntrl.CmbBx_AlrmTyp_Snd.SelectedIndex
            SndParamData.AlarmHnd = cntrl.CmbBx_AlrmHndl_Snd.SelectedIndex
            SndParamData.AlarmOpn = cntrl.CmbBx_OpnAlrm_Snd.SelectedIndex
            ' Each enable check box drives both the flag in the packed word and the limit value.
            ' When a box is unchecked the limit is written as 0 whatever the spinner shows, so in
            ' the limit field a disabled limit and a zero limit look the same, and only the flag
            ' tells them apart.
            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True Then
                SndParamData.LoAlrm = 1
                ' The spinner value is scaled by 10 before storage, so a displayed 12.5 is stored
                ' as 125. It is converted to the field's type on assignment if that type differs
                ' from Decimal.
                CnfgSnd01Prm.Snd0LowAlrmLim = (cntrl.NumUpDwn_LowAlrm_Snd.Value * 10)
            Else
                SndParamData.LoAlrm = 0
                CnfgSnd01Prm.Snd0LowAlrmLim = (0)
            End If
            If cntrl.ChckBx_LowWarnEnb_Snd.Checked = True Then
                SndParamData.LoWarn = 1
                CnfgSnd01Prm.Snd0LowWarnLim = (cntrl.NumUpDwn_LowWarn_Snd.Value * 10)
            Else
                SndParamData.LoWarn = 0
                CnfgSnd01Prm.Snd0LowWarnLim = (0)
            End If
            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True Then
                SndParamData.HiAlrm = 1
                CnfgSnd01Prm.Snd0HighAlrmLim = (cntrl.NumUpDwn_HighAlrm_Snd.Value * 10)
            Else
                SndParamData.HiAlrm = 0
                CnfgSnd01Prm.Snd0HighAlrmLim = (0)
            End If
            If cntrl.ChckBx_HighWarnEnb_Snd.Checked = True Then
                SndParamData.HiWarn = 1
                CnfgSnd01Prm.Snd0HighWarnLim = (cntrl.NumUpDwn_HighWarn_Snd.Value * 10)
            Else
                SndParamData.HiWarn = 0
                CnfgSnd01Prm.Snd0HighWarnLim = (0)
            End If
            ' RevParseSndData receives the whole SndParamData and returns a UShort, so the call
            ' has to come after all four enable checks, or it would be given flags not yet set for
            ' this page.
            SndTypWrdVal = RevParseSndData(SndParamData)
            CnfgSnd01Prm.Snd0TypParam = SndTypWrdVal
            For I = 0 To 15
                CnfgSnd01Prm.Snd0Table(2 * I) = SndTable(0, I, 0)
                CnfgSnd01Prm.Snd0Table(2 * I + 1) = SndTable(0, I, 1)
            Next I
            'Get Data for Run Time Parameters
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, " "c)
            ' All three text fields are filled with spaces before the new text is copied in, so a
            ' shorter new entry does not leave characters from an earlier, longer one at its end.
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " "c)
            'SndName String
            StrVal = StrToChr(cntrl.MskdTxtBx_SndName_Snd.Text)
            For I = 0 To StrVal.Length - 1
                CnfgSnd01Prm.Snd0NameStr(I) = StrVal(I)
            Next I
            'Alarm Low String
            StrVal = StrToChr(cntrl.MskdTxtBx_LowAlrm_Snd.Text)
            ' The masked box's Text is taken as it comes back from the control, so whether mask
            ' literals are included depends on that box's TextMaskFormat setting.
            For I = 0 To StrVal.Length - 1
                CnfgSnd01Prm.Snd0LowAlrmStr(I) = StrVal(I)
            Next I
            'Alarm High String
            StrVal = StrToChr(cntrl.MskdTxtBx_HighAlrm_Snd.Text)
            For I = 0 To StrVal.Length - 1
                CnfgSnd01Prm.Snd0HighAlrmStr(I) = StrVal(I)
            Next I
        Catch ex As Exception
            ' This is a Sub with no return value, so when EXCEPTION_MSG_PERMISSION is off a
            ' failure is silent and the caller cannot detect it.
            If EXCEPTION_MSG_PERMISSION = True Then MsgBox("GetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    'This procedure extracts and stores snd page data in the snd configuration parameters
    Private Sub GetPageSnd2Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        ' Sender 2 shares CnfgSnd01Prm with sender 1 but writes only the Snd1 members, so running
        ' both methods in either order leaves each sender's values in place.
        Try
            Dim I As Integer
            Dim SndTypWrdVal As UShort
            Dim SndParamData As SndTypDataPars
            Dim StrVal As Byte()

            SndParamData.SndTyp = cntrl.CmbBx_SndTyp_Snd.SelectedIndex
            SndParamData.UnUsed = 0
            SndParamData.AlarmLvl = cntrl.CmbBx_AlrmTyp_Snd.SelectedIndex
            SndParamData.AlarmHnd = cntrl.CmbBx_AlrmHndl_Snd.SelectedIndex
            SndParamData.AlarmOpn = cntrl.CmbBx_OpnAlrm_Snd.SelectedIndex
            ' The scaling and zeroing are the same as for sender 1. For example, a checked low
            ' alarm with 3.2 in the spinner stores 32, and an unchecked one stores 0.
            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True Then
                SndParamData.LoAlrm = 1
                CnfgSnd01Prm.Snd1LowAlrmLim = (cntrl.NumUpDwn_LowAlrm_Snd.Value * 10)
            Else
                SndParamData.LoAlrm = 0
                CnfgSnd01Prm.Snd1LowAlrmLim = (0)
            End If
            If cntrl.ChckBx_LowWarnEnb_Snd.Checked = True Then
                SndParamData.LoWarn = 1
                CnfgSnd01Prm.Snd1LowWarnLim = (cntrl.NumUpDwn_LowWarn_Snd.Value * 10)
            Else
                SndParamData.LoWarn = 0
                CnfgSnd01Prm.Snd1LowWarnLim = (0)
            End If
            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True Then
                SndParamData.HiAlrm = 1
                CnfgSnd01Prm.Snd1HighAlrmLim = (cntrl.NumUpDwn_HighAlrm_Snd.Value * 10)
            Else
                SndParamData.HiAlrm = 0
                CnfgSnd01Prm.Snd1HighAlrmLim = (0)
            End If
            If cntrl.ChckBx_HighWarnEnb_Snd.Checked = True Then
                SndParamData.HiWarn = 1
                CnfgSnd01Prm.Snd1HighWarnLim = (cntrl.NumUpDwn_HighWarn_Snd.Value * 10)
            Else
                SndParamData.HiWarn = 0
                CnfgSnd01Prm.Snd1HighWarnLim = (0)
            End If
            ' The type word goes to Snd1TypParam, and the table copy below reads plane 1 of
            ' SndTable.
            SndTypWrdVal = RevParseSndData(SndParamData)
            CnfgSnd01Prm.Snd1TypParam = SndTypWrdVal

            ' Row 15 of plane 1 fills Snd1Table positions 30 and 31, the last of the 32 entries
            ' the loop writes.
            For I = 0 To 15
                CnfgSnd01Prm.Snd1Table(2 * I) = SndTable(1, I, 0)
                CnfgSnd01Prm.Snd1Table(2 * I + 1) = SndTable(1, I, 1)
            Next I
            'Get Data for Run Time Parameters
            FlushToChr(CnfgSnd01Prm.Snd1NameStr, " "c)
            ' Blanking comes before the copies so that each text field ends up with exactly the
            ' new characters followed by spaces.
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " "c)
            'SndName String
            StrVal = StrToChr(cntrl.MskdTxtBx_SndName_Snd.Text)
            For I = 0 To StrVal.Length - 1
                CnfgSnd01Prm.Snd1NameStr(I) = StrVal(I)
            Next I
            'Alarm Low String
            StrVal = StrToChr(cntrl.MskdTxtBx_LowAlrm_Snd.Text)
            For I = 0 To StrVal.Length - 1
                CnfgSnd01Prm.Snd1LowAlrmStr(I) = StrVal(I)
            Next I
            'Alarm High String
            StrVal = StrToChr(cntrl.MskdTxtBx_HighAlrm_Snd.Text)
            For I = 0 To StrVal.Length - 1
                CnfgSnd01Prm.Snd1HighAlrmStr(I) = StrVal(I)
            Next I

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then MsgBox("GetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    'This procedure extracts and stores snd page data in the snd configuration parameters
    Private Sub GetPageSnd3Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        ' Sender 3 begins the second pair, writing the Snd2 members of CnfgSnd23Prm and reading
        ' plane 2 of SndTable.
        Try
            Dim I As Integer
            Dim SndTypWrdVal As UShort
            Dim SndParamData As SndTypDataPars
            Dim StrVal As Byte()

            SndParamData.SndTyp = cntrl.CmbBx_SndTyp_Snd.SelectedIndex
            SndParamData.UnUsed = 0
            SndParamData.AlarmLvl = cntrl.CmbBx_AlrmTyp_Snd.SelectedIndex
            SndParamData.AlarmHnd = cntrl.CmbBx_AlrmHndl_Snd.SelectedIndex
            SndParamData.AlarmOpn = cntrl.CmbBx_OpnAlrm_Snd.SelectedIndex
            ' The low and high checks are independent, and nothing compares a low limit with a
            ' high limit, so the stored values keep whatever order the spinners held.
            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True Then
                SndParamData.LoAlrm = 1
                CnfgSnd23Prm.Snd2LowAlrmLim = (cntrl.NumUpDwn_LowAlrm_Snd.Value * 10)
            Else
                SndParamData.LoAlrm = 0
                CnfgSnd23Prm.Snd2LowAlrmLim = (0)
            End If
            If cntrl.ChckBx_LowWarnEnb_Snd.Checked = True Then
                SndParamData.LoWarn = 1
                CnfgSnd23Prm.Snd2LowWarnLim = (cntrl.NumUpDwn_LowWarn_Snd.Value * 10)
            Else
                SndParamData.LoWarn = 0
                CnfgSnd23Prm.Snd2LowWarnLim = (0)
            End If
            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True Then
                SndParamData.HiAlrm = 1
                CnfgSnd23Prm.Snd2HighAlrmLim = (cntrl.NumUpDwn_HighAlrm_Snd.Value * 10)
            Else
                SndParamData.HiAlrm = 0
                CnfgSnd23Prm.Snd2HighAlrmLim = (0)
            End If
            If cntrl.ChckBx_HighWarnEnb_Snd.Checked = True Then
                SndParamData.HiWarn = 1
                CnfgSnd23Prm.Snd2HighWarnLim = (cntrl.NumUpDwn_HighWarn_Snd.Value * 10)
            Else
                SndParamData.HiWarn = 0
                CnfgSnd23Prm.Snd2HighWarnLim = (0)
            End If
            ' The packed word for this slot is stored in Snd2TypParam, alongside the Snd2 limits
            ' written above.
            SndTypWrdVal = RevParseSndData(SndParamData)
            CnfgSnd23Prm.Snd2TypParam = SndTypWrdVal

            For I = 0 To 15
                ' Plane 2, row I, column 0 goes to Snd2Table(2I), so row 0 fills positions 0 and
                ' 1.
                CnfgSnd23Prm.Snd2Table(2 * I) = SndTable(2, I, 0)
                CnfgSnd23Prm.Snd2Table(2 * I + 1) = SndTable(2, I, 1)
            Next I
            'Get Data for Run Time Parameters
            FlushToChr(CnfgSnd23Prm.Snd2NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " "c)
            'SndName String
            StrVal = StrToChr(cntrl.MskdTxtBx_SndName_Snd.Text)
            ' Any copy error here leaves the limits, type word and table already stored, because
            ' those steps run before the strings.
            For I = 0 To StrVal.Length - 1
                CnfgSnd23Prm.Snd2NameStr(I) = StrVal(I)
            Next I
            'Alarm Low String
            StrVal = StrToChr(cntrl.MskdTxtBx_LowAlrm_Snd.Text)
            For I = 0 To StrVal.Length - 1
                CnfgSnd23Prm.Snd2LowAlrmStr(I) = StrVal(I)
            Next I
            'Alarm High String
            StrVal = StrToChr(cntrl.MskdTxtBx_HighAlrm_Snd.Text)
            For I = 0 To StrVal.Length - 1
                CnfgSnd23Prm.Snd2HighAlrmStr(I) = StrVal(I)
            Next I

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then MsgBox("GetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    'This procedure extracts and stores snd page data in the snd configuration parameters
    Private Sub GetPageSnd4Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        ' Sender 4 writes the Snd3 members of CnfgSnd23Prm and reads plane 3 of SndTable. It sits
        ' in the same structure as sender 3, but the members do not overlap.
        Try
            Dim I As Integer
            Dim SndTypWrdVal As UShort
            Dim SndParamData As SndTypDataPars
            Dim StrVal As Byte()

            SndParamData.SndTyp = cntrl.CmbBx_SndTyp_Snd.SelectedIndex
            ' UnUsed is set to 0 explicitly in every method, so the packed word is given the same
            ' value for that field for all six senders.
            SndParamData.UnUsed = 0
            SndParamData.AlarmLvl = cntrl.CmbBx_AlrmTyp_Snd.SelectedIndex
            SndParamData.AlarmHnd = cntrl.CmbBx_AlrmHndl_Snd.SelectedIndex
            SndParamData.AlarmOpn = cntrl.CmbBx_OpnAlrm_Snd.SelectedIndex
            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True Then
                SndParamData.LoAlrm = 1
                CnfgSnd23Prm.Snd3LowAlrmLim = (cntrl.NumUpDwn_LowAlrm_Snd.Value * 10)
            Else
                SndParamData.LoAlrm = 0
                CnfgSnd23Prm.Snd3LowAlrmLim = (0)
            End If
            If cntrl.ChckBx_LowWarnEnb_Snd.Checked = True Then
                SndParamData.LoWarn = 1
                CnfgSnd23Prm.Snd3LowWarnLim = (cntrl.NumUpDwn_LowWarn_Snd.Value * 10)
            Else
                SndParamData.LoWarn = 0
                CnfgSnd23Prm.Snd3LowWarnLim = (0)
            End If
            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True Then
                SndParamData.HiAlrm = 1
                CnfgSnd23Prm.Snd3HighAlrmLim = (cntrl.NumUpDwn_HighAlrm_Snd.Value * 10)
            Else
                SndParamData.HiAlrm = 0
                CnfgSnd23Prm.Snd3HighAlrmLim = (0)
            End If
            If cntrl.ChckBx_HighWarnEnb_Snd.Checked = True Then
                SndParamData.HiWarn = 1
                CnfgSnd23Prm.Snd3HighWarnLim = (cntrl.NumUpDwn_HighWarn_Snd.Value * 10)
            Else
                SndParamData.HiWarn = 0
                CnfgSnd23Prm.Snd3HighWarnLim = (0)
            End If
            ' The word is built from this page's combo indices and flags only, and it holds no
            ' limit values, which are kept separately in the Snd3 limit fields.
            SndTypWrdVal = RevParseSndData(SndParamData)
            CnfgSnd23Prm.Snd3TypParam = SndTypWrdVal

            For I = 0 To 15
                ' The table values are copied from SndTable as they stand, with no scaling, unlike
                ' the alarm limits.
                CnfgSnd23Prm.Snd3Table(2 * I) = SndTable(3, I, 0)
                CnfgSnd23Prm.Snd3Table(2 * I + 1) = SndTable(3, I, 1)
            Next I
            'Get Data for Run Time Parameters
            FlushToChr(CnfgSnd23Prm.Snd3NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3HighAlrmStr, " "c)
            'SndName String
            StrVal = StrToChr(cntrl.MskdTxtBx_SndName_Snd.Text)
            For I = 0 To StrVal.Length - 1
                CnfgSnd23Prm.Snd3NameStr(I) = StrVal(I)
            Next I
            'Alarm Low String
            StrVal = StrToChr(cntrl.MskdTxtBx_LowAlrm_Snd.Text)
            For I = 0 To StrVal.Length - 1
                CnfgSnd23Prm.Snd3LowAlrmStr(I) = StrVal(I)
            Next I
            'Alarm High String
            StrVal = StrToChr(cntrl.MskdTxtBx_HighAlrm_Snd.Text)
            For I = 0 To StrVal.Length - 1
                CnfgSnd23Prm.Snd3HighAlrmStr(I) = StrVal(I)
            Next I

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then MsgBox("GetPageSnd4Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    'This procedure extracts and stores snd page data in the snd configuration parameters
    Private Sub GetPageSnd5Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        ' Sender 5 starts the third pair, writing the Snd4 members of CnfgSnd45Prm and reading
        ' plane 4 of SndTable.
        Try
            Dim I As Integer
            Dim SndTypWrdVal As UShort
            Dim SndParamData As SndTypDataPars
            Dim StrVal As Byte()

            SndParamData.SndTyp = cntrl.CmbBx_SndTyp_Snd.SelectedIndex
            SndParamData.UnUsed = 0
            SndParamData.AlarmLvl = cntrl.CmbBx_AlrmTyp_Snd.SelectedIndex
            SndParamData.AlarmHnd = cntrl.CmbBx_AlrmHndl_Snd.SelectedIndex
            SndParamData.AlarmOpn = cntrl.CmbBx_OpnAlrm_Snd.SelectedIndex
            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True Then
                SndParamData.LoAlrm = 1
                ' If the field's type cannot hold the scaled spinner value, the conversion throws
                ' and the Catch ends the method before the type word, table and strings are
                ' written.
                CnfgSnd45Prm.Snd4LowAlrmLim = (cntrl.NumUpDwn_LowAlrm_Snd.Value * 10)
            Else
                SndParamData.LoAlrm = 0
                CnfgSnd45Prm.Snd4LowAlrmLim = (0)
            End If
            If cntrl.ChckBx_LowWarnEnb_Snd.Checked = True Then
                SndParamData.LoWarn = 1
                CnfgSnd45Prm.Snd4LowWarnLim = (cntrl.NumUpDwn_LowWarn_Snd.Value * 10)
            Else
                SndParamData.LoWarn = 0
                CnfgSnd45Prm.Snd4LowWarnLim = (0)
            End If
            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True Then
                SndParamData.HiAlrm = 1
                CnfgSnd45Prm.Snd4HighAlrmLim = (cntrl.NumUpDwn_HighAlrm_Snd.Value * 10)
            Else
                SndParamData.HiAlrm = 0
                CnfgSnd45Prm.Snd4HighAlrmLim = (0)
            End If
            If cntrl.ChckBx_HighWarnEnb_Snd.Checked = True Then
                SndParamData.HiWarn = 1
                CnfgSnd45Prm.Snd4HighWarnLim = (cntrl.NumUpDwn_HighWarn_Snd.Value * 10)
            Else
                SndParamData.HiWarn = 0
                CnfgSnd45Prm.Snd4HighWarnLim = (0)
            End If
            ' The call comes after the four flag checks for the same reason as in the other
            ' methods: the structure must be complete when it is passed.
            SndTypWrdVal = RevParseSndData(SndParamData)
            CnfgSnd45Prm.Snd4TypParam = SndTypWrdVal

            For I = 0 To 15
                CnfgSnd45Prm.Snd4Table(2 * I) = SndTable(4, I, 0)
                CnfgSnd45Prm.Snd4Table(2 * I + 1) = SndTable(4, I, 1)
            Next I
            'Get Data for Run Time Parameters
            FlushToChr(CnfgSnd45Prm.Snd4NameStr, " "c)
            FlushToChr(CnfgSnd45Prm.Snd4LowAlrmStr, " "c)
            FlushToChr(CnfgSnd45Prm.Snd4HighAlrmStr, " "c)
            'SndName String
            StrVal = StrToChr(cntrl.MskdTxtBx_SndName_Snd.Text)
            ' The target array length is the only bound on the name. A text shorter than it leaves
            ' trailing spaces, and a longer one ends the method at the first index past the end.
            For I = 0 To StrVal.Length - 1
                CnfgSnd45Prm.Snd4NameStr(I) = StrVal(I)
            Next I
            'Alarm Low String
            StrVal = StrToChr(cntrl.MskdTxtBx_LowAlrm_Snd.Text)
            For I = 0 To StrVal.Length - 1
                CnfgSnd45Prm.Snd4LowAlrmStr(I) = StrVal(I)
            Next I
            'Alarm High String
            StrVal = StrToChr(cntrl.MskdTxtBx_HighAlrm_Snd.Text)
            For I = 0 To StrVal.Length - 1
                CnfgSnd45Prm.Snd4HighAlrmStr(I) = StrVal(I)
            Next I

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then MsgBox("GetPageSnd5Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    'This procedure extracts and stores snd page data in the snd configuration parameters
    Private Sub GetPageSnd6Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        ' Sender 6 writes the Snd5 members of CnfgSnd45Prm and reads plane 5, the highest SndTable
        ' plane any of these methods reads.
        Try
            Dim I As Integer
            Dim SndTypWrdVal As UShort
            Dim SndParamData As SndTypDataPars
            Dim StrVal As Byte()

            SndParamData.SndTyp = cntrl.CmbBx_SndTyp_Snd.SelectedIndex
            SndParamData.UnUsed = 0
            SndParamData.AlarmLvl = cntrl.CmbBx_AlrmTyp_Snd.SelectedIndex
            SndParamData.AlarmHnd = cntrl.CmbBx_AlrmHndl_Snd.SelectedIndex
            SndParamData.AlarmOpn = cntrl.CmbBx_OpnAlrm_Snd.SelectedIndex
            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True Then
                SndParamData.LoAlrm = 1
                ' With an example of 0.5 shown in a checked spinner, the low alarm limit is stored
                ' as 5.
                CnfgSnd45Prm.Snd5LowAlrmLim = (cntrl.NumUpDwn_LowAlrm_Snd.Value * 10)
            Else
                SndParamData.LoAlrm = 0
                CnfgSnd45Prm.Snd5LowAlrmLim = (0)
            End If
            If cntrl.ChckBx_LowWarnEnb_Snd.Checked = True Then
                SndParamData.LoWarn = 1
                CnfgSnd45Prm.Snd5LowWarnLim = (cntrl.NumUpDwn_LowWarn_Snd.Value * 10)
            Else
                SndParamData.LoWarn = 0
                CnfgSnd45Prm.Snd5LowWarnLim = (0)
            End If
            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True Then
                SndParamData.HiAlrm = 1
                CnfgSnd45Prm.Snd5HighAlrmLim = (cntrl.NumUpDwn_HighAlrm_Snd.Value * 10)
            Else
                SndParamData.HiAlrm = 0
                CnfgSnd45Prm.Snd5HighAlrmLim = (0)
            End If
            If cntrl.ChckBx_HighWarnEnb_Snd.Checked = True Then
                SndParamData.HiWarn = 1
                CnfgSnd45Prm.Snd5HighWarnLim = (cntrl.NumUpDwn_HighWarn_Snd.Value * 10)
            Else
                SndParamData.HiWarn = 0
                CnfgSnd45Prm.Snd5HighWarnLim = (0)
            End If
            SndTypWrdVal = RevParseSndData(SndParamData)
            CnfgSnd45Prm.Snd5TypParam = SndTypWrdVal

            For I = 0 To 15
                CnfgSnd45Prm.Snd5Table(2 * I) = SndTable(5, I, 0)
                CnfgSnd45Prm.Snd5Table(2 * I + 1) = SndTable(5, I, 1)
            Next I
            'Get Data for Run Time Parameters
            FlushToChr(CnfgSnd45Prm.Snd5NameStr, " "c)
            ' The name and both alarm strings are blanked together before any text is copied in.
            FlushToChr(CnfgSnd45Prm.Snd5LowAlrmStr, " "c)
            FlushToChr(CnfgSnd45Prm.Snd5HighAlrmStr, " "c)
            'SndName String
            StrVal = StrToChr(cntrl.MskdTxtBx_SndName_Snd.Text)
            For I = 0 To StrVal.Length - 1
                CnfgSnd45Prm.Snd5NameStr(I) = StrVal(I)
            Next I
            'Alarm Low String
            StrVal = StrToChr(cntrl.MskdTxtBx_LowAlrm_Snd.Text)
            For I = 0 To StrVal.Length - 1
                CnfgSnd45Prm.Snd5LowAlrmStr(I) = StrVal(I)
            Next I
            'Alarm High String
            StrVal = StrToChr(cntrl.MskdTxtBx_HighAlrm_Snd.Text)
            For I = 0 To StrVal.Length - 1
                CnfgSnd45Prm.Snd5HighAlrmStr(I) = StrVal(I)
            Next I

        Catch ex As Exception
            ' The method name in the message identifies which sender slot failed, since all six
            ' methods otherwise show the same text.
            If EXCEPTION_MSG_PERMISSION = True Then MsgBox("GetPageSnd6Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region


End Class
End Namespace
