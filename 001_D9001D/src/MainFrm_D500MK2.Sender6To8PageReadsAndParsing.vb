' Copies the settings of sounder pages 6, 7 and 8 from the form's combo boxes, check boxes,
' numeric up-downs and masked text boxes into the shared CnfgSnd45Prm and CnfgSnd67Prm structures,
' along with that sounder's 16 rows of SndTable. Each page method collects enable flags and combo
' indexes into a SndTypDataPars value and packs it into one 16-bit word with RevParseSndData. It
' stores each enabled limit scaled by ten. It writes each display text by padding the target byte
' array with spaces through FlushToChr and then laying the bytes from StrToChr over it.
' ParseSndData and RevParseSndData are mirror bit layouts for sounder words, as ParseInputData and
' RevParseInputData are for input words, and ChrToStr turns a byte array back into text.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO.Ports
Imports System.Math




Namespace D9001D
Partial Public Class MainFrm_D500MK2
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Sounder table indexed as (channel, row, column); the page methods read channels 5, 6 and 7,
  ''' rows 0 to 15 and columns 0 and 1, so the array must already cover those bounds when any of
  ''' them runs.
  ''' </summary>
  Public SndTable(,,) As Int16
  ''' <summary>
  ''' Shared record that GetPageSnd6Config updates in place through its Snd5 fields; it is never
  ''' rebuilt here, so any field the method does not reach keeps its earlier content.
  ''' </summary>
  Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr
  ''' <summary>
  ''' Shared record holding the Snd6 fields written by GetPageSnd7Config and the Snd7 fields written
  ''' by GetPageSnd8Config, so two pages write into this one structure.
  ''' </summary>
  Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr

  ''################################################################################
  ''** Function Name   : GetPageSnd6Config
  ''*****************
  ''' <summary>
  ''' Used to Get Configuration of Sounder6 i.e checkbox and UpDown controls values
  ''' save in structure.
  ''' </summary>
  Private Sub GetPageSnd6Config()
    ''**********
    Dim Cnt_Snd6 As Integer
    ' Copies sounder page 6 from the form into CnfgSnd45Prm. Any exception is shown in a message
    ' box; fields assigned before the failure keep their new values and the rest keep their
    ' previous ones.
    Dim SndVal6 As UShort
    ' Every bit field of this local is assigned from the page controls below before
    ' RevParseSndData packs it.
    Dim SnddetParse6 As SndTypDataPars
    ' Holds the bytes of one text box at a time and is reused for the name, the low alarm text and
    ' the high alarm text.
    Dim LcdStrBuf6() As Byte
    ''**********

    Try '''' Get the parameters from the fields
      ''********** 

      ''==================================================================================
      ''Sound Type Combo Box
      SnddetParse6.SndTyp = CmbBx_SndTyp_Snd6.SelectedIndex
      ''==================================================================================
      ''UnUsed
      SnddetParse6.UnUsed = 0
      ''==================================================================================
      ''AlarmLvl Combo Box
      SnddetParse6.AlarmLvl = CmbBx_AlrmTyp_Snd6.SelectedIndex
      ''==================================================================================
      ''AlarmHnd Combo Box
      SnddetParse6.AlarmHnd = CmbBx_AlrmHndl_Snd6.SelectedIndex
      ''==================================================================================
      ''AlarmOpn Combo Box
      SnddetParse6.AlarmOpn = CmbBx_OpnAlrm_Snd6.SelectedIndex
      ''==================================================================================
      ''Low Alarm Enable Checkbox
      If ChckBx_LowAlrmEnb_Snd6.Checked = True Then
        ' The flag and the limit are set in the same branch, so the packed word and the stored
        ' limit agree: a cleared box gives flag 0 and limit 0.
        SnddetParse6.LoAlrm = 1
        ' The up-down value is multiplied by ten and rounded by Convert.ToInt16 to the nearest
        ' whole number, with halves going to the even neighbour: 12.5 becomes 125, and 4.25 gives
        ' 42.5, which is stored as 42. A result outside the Int16 range raises an overflow that
        ' the Catch reports.
        CnfgSnd45Prm.Snd5LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd6.Value * 10)
      Else
        SnddetParse6.LoAlrm = 0
        ' Zero is also the stored limit whenever the box is off, so this field alone cannot tell a
        ' disabled limit from an enabled limit of 0.0; the LoAlrm bit in the packed word separates
        ' them.
        CnfgSnd45Prm.Snd5LowAlrmLim = 0
      End If

      ''==================================================================================
      ''Low warning Enable Checkbox
      If ChckBx_LowWarnEnb_Snd6.Checked = True Then
        SnddetParse6.LoWarn = 1
        ' Same tenfold scaling, for example 3.7 is stored as 37.
        CnfgSnd45Prm.Snd5LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd6.Value * 10)
      Else
        SnddetParse6.LoWarn = 0
        CnfgSnd45Prm.Snd5LowWarnLim = 0
      End If

      ''=================================================================================
      ''High Alarm Enable Checkbox
      If ChckBx_HighAlrmEnb_Snd6.Checked = True Then
        SnddetParse6.HiAlrm = 1
        CnfgSnd45Prm.Snd5HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd6.Value * 10)
      Else
        SnddetParse6.HiAlrm = 0
        CnfgSnd45Prm.Snd5HighAlrmLim = 0
      End If

      ''================================================================================
      ''High Warning Enable Checkbox
      If ChckBx_HighWarnEnb_Snd6.Checked = True Then
        SnddetParse6.HiWarn = 1
        CnfgSnd45Prm.Snd5HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd6.Value * 10)
      Else
        SnddetParse6.HiWarn = 0
        CnfgSnd45Prm.Snd5HighWarnLim = 0
      End If

      ''==================================================================================
      SndVal6 = RevParseSndData(SnddetParse6)

      ' Packing waits until all four check boxes are read, because each supplies one of bits 12 to
      ' 15. With SndTyp 3, AlarmLvl 1, AlarmHnd 2, AlarmOpn 1, low alarm on and high warning on,
      ' the word is &H9683.
      CnfgSnd45Prm.Snd5TypParam = SndVal6

      ''==================================================================================
      For Cnt_Snd6 = 0 To 15
        ' Channel 5 of SndTable is flattened row by row: row n, column 0 goes to index 2n and
        ' column 1 to index 2n+1. Row 3 therefore fills indices 6 and 7, and indices 0 to 31 are
        ' all written.
        CnfgSnd45Prm.Snd5Table(2 * Cnt_Snd6) = SndTable(5, Cnt_Snd6, 0)
        CnfgSnd45Prm.Snd5Table((2 * Cnt_Snd6) + 1) = SndTable(5, Cnt_Snd6, 1)
      Next
      ''==================================================================================
      FlushToChr(CnfgSnd45Prm.Snd5NameStr, " "c)
      ''==================================================================================
      FlushToChr(CnfgSnd45Prm.Snd5LowAlrmStr, " "c)
      ''==================================================================================
      FlushToChr(CnfgSnd45Prm.Snd5HighAlrmStr, " "c)
      ''==================================================================================
      ''==================================================================================
      ''Sounder Name 
      LcdStrBuf6 = StrToChr(MskdTxtBx_SndName_Snd6.Text)
      ' The three targets were first filled with spaces, so a text shorter than its array leaves
      ' the rest as spaces rather than old characters; a 3-letter name in a 16-byte array would
      ' end with 13 spaces. A text longer than its array raises an index error at the first byte
      ' past the end, and the bytes already copied stay.
      For Cnt_Snd6 = 0 To LcdStrBuf6.Length - 1
        CnfgSnd45Prm.Snd5NameStr(Cnt_Snd6) = LcdStrBuf6(Cnt_Snd6)
      Next
      ''==================================================================================
      ''Low Alarm String
      LcdStrBuf6 = StrToChr(MskdTxtBx_LowAlrm_Snd6.Text)
      ' StrToChr returns a new array sized to this text, so this loop bound follows the low alarm
      ' text, not the name.
      For Cnt_Snd6 = 0 To LcdStrBuf6.Length - 1
        CnfgSnd45Prm.Snd5LowAlrmStr(Cnt_Snd6) = LcdStrBuf6(Cnt_Snd6)
      Next
      ''==================================================================================
      ''High AlarM STRING
      LcdStrBuf6 = StrToChr(MskdTxtBx_HighAlrm_Snd6.Text)
      ' An empty text returns a zero-length array, so the loop does not run and the high alarm
      ' string stays all spaces.
      For Cnt_Snd6 = 0 To LcdStrBuf6.Length - 1
        CnfgSnd45Prm.Snd5HighAlrmStr(Cnt_Snd6) = LcdStrBuf6(Cnt_Snd6)
      Next
      ''==================================================================================
    Catch ex As Exception
      ' The message names the method so the user can tell which page failed; the method then
      ' returns normally.
      MsgBox("GetPageSnd6Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
    End Try
  End Sub


  ''################################################################################
  ''** Function Name   : GetPageSnd7Config
  ''*****************
  ''' <summary>
  ''' Used to Get Configuration of Sounder7 i.e checkbox and UpDown controls values
  ''' save in structure.
  ''' </summary>
  Private Sub GetPageSnd7Config()
    ''**********
    Dim Cnt_Snd7 As Integer
    ' Same steps as page 6, stored in the Snd6 fields of CnfgSnd67Prm and SndTable channel 6.
    ' Failures are shown in the same way, leaving a partial update.
    Dim SndVal7 As UShort
    ' The packed result of this local goes to Snd6TypParam, one number below the page, as with all
    ' other page 7 fields.
    Dim SnddetParse7 As SndTypDataPars
    Dim LcdStrBuf7() As Byte
    ''**********

    Try '''' Get the parameters from the fields
      ''********** 

      ''==================================================================================
      ''Sound Type Combo Box
      SnddetParse7.SndTyp = CmbBx_SndTyp_Snd7.SelectedIndex
      ''==================================================================================
      ''UnUsed
      SnddetParse7.UnUsed = 0
      ''==================================================================================
      ''AlarmLvl Combo Box
      SnddetParse7.AlarmLvl = CmbBx_AlrmTyp_Snd7.SelectedIndex
      ''==================================================================================
      ''AlarmHnd Combo Box
      SnddetParse7.AlarmHnd = CmbBx_AlrmHndl_Snd7.SelectedIndex
      ''==================================================================================
      ''AlarmOpn Combo Box
      SnddetParse7.AlarmOpn = CmbBx_OpnAlrm_Snd7.SelectedIndex
      ''==================================================================================
      ''Low Alarm Enable Checkbox
      If ChckBx_LowAlrmEnb_Snd7.Checked = True Then
        SnddetParse7.LoAlrm = 1
        ' Scaled by ten as on page 6, so 0.5 is stored as 5.
        CnfgSnd67Prm.Snd6LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd7.Value * 10)
      Else
        SnddetParse7.LoAlrm = 0
        CnfgSnd67Prm.Snd6LowAlrmLim = 0
      End If

      ''==================================================================================
      ''Low warning Enable Checkbox
      If ChckBx_LowWarnEnb_Snd7.Checked = True Then
        SnddetParse7.LoWarn = 1
        CnfgSnd67Prm.Snd6LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd7.Value * 10)
      Else
        SnddetParse7.LoWarn = 0
        CnfgSnd67Prm.Snd6LowWarnLim = 0
      End If

      ''=================================================================================
      ''High Alarm Enable Checkbox
      If ChckBx_HighAlrmEnb_Snd7.Checked = True Then
        SnddetParse7.HiAlrm = 1
        CnfgSnd67Prm.Snd6HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd7.Value * 10)
      Else
        SnddetParse7.HiAlrm = 0
        CnfgSnd67Prm.Snd6HighAlrmLim = 0
      End If

      ''================================================================================
      ''High Warning Enable Checkbox
      If ChckBx_HighWarnEnb_Snd7.Checked = True Then
        SnddetParse7.HiWarn = 1
        CnfgSnd67Prm.Snd6HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd7.Value * 10)
      Else
        SnddetParse7.HiWarn = 0
        CnfgSnd67Prm.Snd6HighWarnLim = 0
      End If

      ''==================================================================================
      SndVal7 = RevParseSndData(SnddetParse7)

      ' Snd6TypParam carries the enable flags whose limits were just written, which is why both
      ' are set in this one call.
      CnfgSnd67Prm.Snd6TypParam = SndVal7

      ''==================================================================================
      For Cnt_Snd7 = 0 To 15
        ' Channel 6 of SndTable is stored as 32 entries, with row n at indices 2n and 2n+1.
        CnfgSnd67Prm.Snd6Table(2 * Cnt_Snd7) = SndTable(6, Cnt_Snd7, 0)
        CnfgSnd67Prm.Snd6Table((2 * Cnt_Snd7) + 1) = SndTable(6, Cnt_Snd7, 1)
      Next
      ''==================================================================================
      FlushToChr(CnfgSnd67Prm.Snd6NameStr, " "c)
      ''==================================================================================
      FlushToChr(CnfgSnd67Prm.Snd6LowAlrmStr, " "c)
      ''==================================================================================
      FlushToChr(CnfgSnd67Prm.Snd6HighAlrmStr, " "c)
      ''==================================================================================
      ''==================================================================================
      ''Sounder Name 
      LcdStrBuf7 = StrToChr(MskdTxtBx_SndName_Snd7.Text)
      ' Relies on FlushToChr having padded Snd6NameStr, so the name keeps trailing spaces after
      ' the copied text.
      For Cnt_Snd7 = 0 To LcdStrBuf7.Length - 1
        CnfgSnd67Prm.Snd6NameStr(Cnt_Snd7) = LcdStrBuf7(Cnt_Snd7)
      Next
      ''==================================================================================
      ''Low Alarm String
      LcdStrBuf7 = StrToChr(MskdTxtBx_LowAlrm_Snd7.Text)
      For Cnt_Snd7 = 0 To LcdStrBuf7.Length - 1
        CnfgSnd67Prm.Snd6LowAlrmStr(Cnt_Snd7) = LcdStrBuf7(Cnt_Snd7)
      Next
      ''==================================================================================
      ''High AlarM STRING
      LcdStrBuf7 = StrToChr(MskdTxtBx_HighAlrm_Snd7.Text)
      For Cnt_Snd7 = 0 To LcdStrBuf7.Length - 1
        CnfgSnd67Prm.Snd6HighAlrmStr(Cnt_Snd7) = LcdStrBuf7(Cnt_Snd7)
      Next
      ''==================================================================================
    Catch ex As Exception
      MsgBox("GetPageSnd7Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
    End Try
  End Sub


  ''################################################################################
  ''** Function Name   : GetPageSnd8Config
  ''*****************
  ''' <summary>
  ''' Used to Get Configuration of Sounder8 i.e checkbox and UpDown controls values
  ''' save in structure.
  ''' </summary>
  Private Sub GetPageSnd8Config()
    ''**********
    Dim Cnt_Snd8 As Integer
    ' The packed word for page 8 goes to Snd7TypParam in CnfgSnd67Prm, the same structure page 7
    ' writes, so that record holds current values for both sounders only after both pages are
    ' read.
    Dim SndVal8 As UShort
    Dim SnddetParse8 As SndTypDataPars
    Dim LcdStrBuf8() As Byte
    ''**********

    Try '''' Get the parameters from the fields
      ''********** 

      ''==================================================================================
      ''Sound Type Combo Box

      SnddetParse8.SndTyp = CmbBx_SndTyp_Snd8.SelectedIndex

      ''==================================================================================
      ''UnUsed

      SnddetParse8.UnUsed = 0

      ''==================================================================================
      ''AlarmLvl Combo Box

      SnddetParse8.AlarmLvl = CmbBx_AlrmTyp_Snd8.SelectedIndex

      ''==================================================================================
      ''AlarmHnd Combo Box

      SnddetParse8.AlarmHnd = CmbBx_AlrmHndl_Snd8.SelectedIndex

      ''==================================================================================
      ''AlarmOpn Combo Box

      SnddetParse8.AlarmOpn = CmbBx_OpnAlrm_Snd8.SelectedIndex

      ''==================================================================================
      ''Low Alarm Enable Checkbox

      If ChckBx_LowAlrmEnb_Snd8.Checked = True Then
        ' Any exception here, such as an overflow from the limit conversion, stops the method at
        ' once. Fields already written keep their new values and the rest keep their old ones.
        SnddetParse8.LoAlrm = 1
        ' Stored as the up-down value times ten, rounded to Int16.
        CnfgSnd67Prm.Snd7LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd8.Value * 10)
      Else
        SnddetParse8.LoAlrm = 0
        CnfgSnd67Prm.Snd7LowAlrmLim = 0
      End If

      ''==================================================================================
      ''Low warning Enable Checkbox

      If ChckBx_LowWarnEnb_Snd8.Checked = True Then
        SnddetParse8.LoWarn = 1
        CnfgSnd67Prm.Snd7LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd8.Value * 10)
      Else
        SnddetParse8.LoWarn = 0
        CnfgSnd67Prm.Snd7LowWarnLim = 0
      End If

      ''=================================================================================
      ''High Alarm Enable Checkbox

      If ChckBx_HighAlrmEnb_Snd8.Checked = True Then
        SnddetParse8.HiAlrm = 1
        CnfgSnd67Prm.Snd7HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd8.Value * 10)
      Else
        SnddetParse8.HiAlrm = 0
        CnfgSnd67Prm.Snd7HighAlrmLim = 0
      End If

      ''================================================================================
      ''High Warning Enable Checkbox

      If ChckBx_HighWarnEnb_Snd8.Checked = True Then
        SnddetParse8.HiWarn = 1
        CnfgSnd67Prm.Snd7HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd8.Value * 10)
      Else
        SnddetParse8.HiWarn = 0
        CnfgSnd67Prm.Snd7HighWarnLim = 0
      End If

      ''==================================================================================
      SndVal8 = RevParseSndData(SnddetParse8)

      ' Bits 12 to 15 of this word match the four flags set above, and bits 4 to 6 are zero
      ' because UnUsed was set to 0.
      CnfgSnd67Prm.Snd7TypParam = SndVal8

      ''==================================================================================
      For Cnt_Snd8 = 0 To 15
        ' Channel 7 rows 0 to 15 go to Snd7Table in pairs, and row 15 fills indices 30 and 31.
        CnfgSnd67Prm.Snd7Table(2 * Cnt_Snd8) = SndTable(7, Cnt_Snd8, 0)
        CnfgSnd67Prm.Snd7Table((2 * Cnt_Snd8) + 1) = SndTable(7, Cnt_Snd8, 1)
      Next
      ''==================================================================================
      FlushToChr(CnfgSnd67Prm.Snd7NameStr, " "c)
      ''==================================================================================
      FlushToChr(CnfgSnd67Prm.Snd7LowAlrmStr, " "c)
      ''==================================================================================
      FlushToChr(CnfgSnd67Prm.Snd7HighAlrmStr, " "c)
      ''==================================================================================
      ''==================================================================================
      ''Sounder Name 
      LcdStrBuf8 = StrToChr(MskdTxtBx_SndName_Snd8.Text)
      ' A character StrToChr cannot convert makes it return an all-zero array of the text's
      ' length. The name is then overwritten with zero bytes over that length instead of the text.
      For Cnt_Snd8 = 0 To LcdStrBuf8.Length - 1
        CnfgSnd67Prm.Snd7NameStr(Cnt_Snd8) = LcdStrBuf8(Cnt_Snd8)
      Next
      ''==================================================================================
      ''Low Alarm String
      LcdStrBuf8 = StrToChr(MskdTxtBx_LowAlrm_Snd8.Text)
      For Cnt_Snd8 = 0 To LcdStrBuf8.Length - 1
        CnfgSnd67Prm.Snd7LowAlrmStr(Cnt_Snd8) = LcdStrBuf8(Cnt_Snd8)
      Next
      ''==================================================================================
      ''High AlarM STRING
      LcdStrBuf8 = StrToChr(MskdTxtBx_HighAlrm_Snd8.Text)
      For Cnt_Snd8 = 0 To LcdStrBuf8.Length - 1
        CnfgSnd67Prm.Snd7HighAlrmStr(Cnt_Snd8) = LcdStrBuf8(Cnt_Snd8)
      Next
      ''==================================================================================
    Catch ex As Exception
      ' Reports the failure in a message box and returns normally.
      MsgBox("GetPageSnd8Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
    End Try
  End Sub

#Region "Sub Functions"
  ''################################################################################
  ''** Function Name   : ParseInputData
  ''**--------------------------------------------------------------------------------
  ''** Function Arguments:
  ''**                     Val - Ushort value
  ''**
  ''** Function Return type: INDataPars StructureVariable
  ''*****************
  Private Function ParseInputData(ByVal Val As UShort) As INDataPars
    ''**********
    Dim InDatVal As UShort
    ' Unpacks a 16-bit input word from bit 0 upward: InpFunc bits 0 to 6, LatchTyp bit 7, AlarmTyp
    ' bits 8 and 9, SmplTyp bits 10 and 11, ContcTyp bit 12, SwtchTyp bit 13 and InpDly bits 14
    ' and 15. Each step masks the low bits of a working copy and then shifts it right by that
    ' field's width.
    Dim inDatStrVar As INDataPars
    ''**********

    Try
      InDatVal = Val

      ' Example: &HC123 gives InpFunc &H23 (35), LatchTyp 0, AlarmTyp 1, SmplTyp 0, ContcTyp 0,
      ' SwtchTyp 0 and InpDly 3.
      inDatStrVar.InpFunc = InDatVal And &H7FUS
      InDatVal >>= 7

      inDatStrVar.LatchTyp = InDatVal And &H1US
      InDatVal >>= 1

      inDatStrVar.AlarmTyp = InDatVal And &H3US
      InDatVal >>= 2

      inDatStrVar.SmplTyp = InDatVal And &H3US
      InDatVal >>= 2

      inDatStrVar.ContcTyp = InDatVal And &H1US
      InDatVal >>= 1

      inDatStrVar.SwtchTyp = InDatVal And &H1US
      InDatVal >>= 1

      ' After 14 bits of shifting only two bits are left, and the mask keeps both.
      inDatStrVar.InpDly = InDatVal And &H3US

      Return inDatStrVar
    Catch ex As Exception
      ' The message is never shown; on an exception the caller silently gets a structure with
      ' every field zero.
      If False Then MsgBox("ParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

      inDatStrVar.InpFunc = &H0US
      inDatStrVar.LatchTyp = &H0US
      inDatStrVar.AlarmTyp = &H0US
      inDatStrVar.SmplTyp = &H0US
      inDatStrVar.ContcTyp = &H0US
      inDatStrVar.SwtchTyp = &H0US
      inDatStrVar.InpDly = &H0US
      Return inDatStrVar
    End Try
  End Function

  ''################################################################################
  ''** Function Name   : RevParseInputData
  ''**--------------------------------------------------------------------------------
  ''** Function Arguments:
  ''**                     Strctr - INDataPars Structure Variables
  ''**
  ''** Function Return type: Ushort Value
  ''*****************
  Private Function RevParseInputData(ByVal Strctr As INDataPars) As UShort
    ''**********
    Dim TmpOffst As UShort
    Dim inDatStrVar As INDataPars
    ''**********

    Try
      ' Packs the fields into the layout ParseInputData reads, shifting each into place and
      ' masking it to its range. Because the ranges never overlap, each addition acts as a bitwise
      ' OR and the sum cannot exceed &HFFFF. Shift binds tighter than And in Visual Basic, so a
      ' field wider than its slot loses its upper bits: AlarmTyp 5 shifted by 8 is &H500, which
      ' masks to &H100 and reads back as 1.
      TmpOffst = &H0US
      inDatStrVar = Strctr
      ''================================================================================
      TmpOffst = Strctr.InpFunc And &H7FUS
      ''================================================================================
      TmpOffst += Strctr.LatchTyp << 7 And &H80US
      ''================================================================================
      TmpOffst += Strctr.AlarmTyp << 8 And &H300US
      ''================================================================================
      TmpOffst += Strctr.SmplTyp << 10 And &HC00US
      ''================================================================================
      TmpOffst += Strctr.ContcTyp << 12 And &H1000US
      ''================================================================================
      TmpOffst += Strctr.SwtchTyp << 13 And &H2000US
      ''================================================================================
      TmpOffst += Strctr.InpDly << 14 And &HC000US
      ''================================================================================
      Return TmpOffst
    Catch ex As Exception
      ' Any exception yields 0, the same word an all-zero structure would pack to, with no message
      ' shown.
      If False Then MsgBox("RevParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
      Return &H0US
    End Try
  End Function

  ''################################################################################
  ''** Function Name   : ParseSndData
  ''**--------------------------------------------------------------------------------
  ''** Function Arguments:
  ''**                     Val - Ushort value
  ''**
  ''** Function Return type: SndTypDataPars StructureVariable
  ''*****************
  Private Function ParseSndData(ByVal Val As UShort) As SndTypDataPars
    ''**********
    Dim sndDatVal As UShort
    ' Mirror of RevParseSndData: SndTyp bits 0 to 3, UnUsed bits 4 to 6, AlarmLvl bit 7, AlarmHnd
    ' bits 8 and 9, AlarmOpn bits 10 and 11, then LoAlrm, LoWarn, HiAlrm and HiWarn in bits 12 to
    ' 15.
    Dim sndDatStrVar As SndTypDataPars
    ''**********

    Try
      sndDatVal = Val

      ' Tracing &H9683: SndTyp 3, UnUsed 0, AlarmLvl 1, AlarmHnd 2, AlarmOpn 1, LoAlrm 1, LoWarn
      ' 0, HiAlrm 0, HiWarn 1.
      sndDatStrVar.SndTyp = sndDatVal And &HFUS
      sndDatVal >>= 4

      ' UnUsed is returned as read, but the page methods always write 0 there, so a word read back
      ' and then rebuilt by a page method has bits 4 to 6 cleared.
      sndDatStrVar.UnUsed = sndDatVal And &H7US
      sndDatVal >>= 3

      sndDatStrVar.AlarmLvl = sndDatVal And &H1US
      sndDatVal >>= 1

      sndDatStrVar.AlarmHnd = sndDatVal And &H3US
      sndDatVal >>= 2

      sndDatStrVar.AlarmOpn = sndDatVal And &H3US
      sndDatVal >>= 2

      sndDatStrVar.LoAlrm = sndDatVal And &H1US
      sndDatVal >>= 1

      sndDatStrVar.LoWarn = sndDatVal And &H1US
      sndDatVal >>= 1

      sndDatStrVar.HiAlrm = sndDatVal And &H1US
      sndDatVal >>= 1

      sndDatStrVar.HiWarn = sndDatVal And &H1US

      Return sndDatStrVar
    Catch ex As Exception
      ' On an exception every field of the result is zero and nothing is shown.
      If False Then MsgBox("ParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

      sndDatStrVar.SndTyp = &H0US
      sndDatStrVar.UnUsed = &H0US
      sndDatStrVar.AlarmLvl = &H0US
      sndDatStrVar.AlarmHnd = &H0US
      sndDatStrVar.AlarmOpn = &H0US
      sndDatStrVar.LoAlrm = &H0US
      sndDatStrVar.LoWarn = &H0US
      sndDatStrVar.HiAlrm = &H0US
      sndDatStrVar.HiWarn = &H0US

      Return sndDatStrVar
    End Try
  End Function

  ''################################################################################
  ''** Function Name   : RevParseSndData
  ''**--------------------------------------------------------------------------------
  ''** Function Arguments:
  ''**                     Strctr - SndTypDataPars Structure Variables
  ''**
  ''** Function Return type: Ushort value
  ''*****************
  Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UShort
    ''**********
    Dim sndDatOffst As UShort
    Dim sndDatStrVar As SndTypDataPars
    ''**********

    Try
      ' Builds the word starting from zero, with masks matching ParseSndData. AlarmLvl has one
      ' bit, so a combo index of 2 shifted by 7 gives &H100, which the &H80 mask turns to 0. A
      ' larger index therefore cannot spill into AlarmHnd.
      sndDatOffst = &H0US
      sndDatStrVar = Strctr
      ''================================================================================
      sndDatOffst = Strctr.SndTyp And &HFUS
      ''================================================================================
      sndDatOffst += Strctr.UnUsed << 4 And &H70US
      ''================================================================================
      sndDatOffst += Strctr.AlarmLvl << 7 And &H80US
      ''================================================================================
      sndDatOffst += Strctr.AlarmHnd << 8 And &H300US
      ''================================================================================
      sndDatOffst += Strctr.AlarmOpn << 10 And &HC00US
      ''================================================================================
      sndDatOffst += Strctr.LoAlrm << 12 And &H1000US
      ''================================================================================
      sndDatOffst += Strctr.LoWarn << 13 And &H2000US
      ''================================================================================
      sndDatOffst += Strctr.HiAlrm << 14 And &H4000US
      ''================================================================================
      sndDatOffst += Strctr.HiWarn << 15 And &H8000US
      ''================================================================================
      Return sndDatOffst
    Catch ex As Exception
      ' Any exception yields 0 silently, which the page methods then store as the sounder's type
      ' word.
      If False Then MsgBox("RevParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
      Return &H0US
    End Try
  End Function

  ''################################################################################
  ''** Function Name   : ChrToStr
  ''**--------------------------------------------------------------------------------
  ''** Function Arguments:
  ''**                     ChrBuf() - Byte type array value
  ''**
  ''** Function Return type: String value
  ''*****************
  Private Function ChrToStr(ByVal ChrBuf() As Byte) As String
    ''**********
    Dim Cnt As Integer
    ' Appends one character per byte, so the string length equals the array length. An empty array
    ' gives an empty string, and a Nothing array fails on Length and returns an empty string
    ' through the Catch.
    Dim RetStr As String
    ''**********

    Try
      RetStr = ""
      For Cnt = 0 To ChrBuf.Length - 1
        ' Chr maps values above 127 through the current code page, so the text produced for those
        ' bytes depends on system settings.
        RetStr &= (Chr(ChrBuf(Cnt)))
      Next Cnt

      Return RetStr
    Catch ex As Exception
      If False Then MsgBox("ChrToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
      Return ""
    End Try
  End Function

  ''################################################################################
  ''** Function Name   : StrToChr
  ''**--------------------------------------------------------------------------------
  ''** Function Arguments:
  ''**                     LcdStr - string value
  ''**
  ''** Function Return type: Byte() type array Value
  ''*****************
  Private Function StrToChr(ByVal LcdStr As String) As Byte()
    ''**********
    Dim Cnt As Integer
    Dim Val As Byte
    Dim BufVal() As Byte
    ''**********

    Try
      ' Sizing to Length - 1 gives a zero-length array for an empty string, so callers then copy
      ' nothing.
      ReDim BufVal(LcdStr.Length - 1)

      ' Mid is 1-based, hence the loop starts at 1 and stores at Cnt - 1.
      For Cnt = 1 To LcdStr.Length
        ' Asc returns the character's code-page value; a value that does not fit in a Byte raises
        ' an overflow under these conversion rules and ends in the Catch.
        Val = Asc(Mid(LcdStr, Cnt, 1))
        BufVal(Cnt - 1) = Val
      Next Cnt

      Return BufVal
    Catch ex As Exception
      If False Then MsgBox("StrToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
      ' The new array has the text's length but holds only zero bytes, so one unconvertible
      ' character discards the whole text.
      ReDim BufVal(LcdStr.Length - 1)
      Return BufVal
    End Try
  End Function


  ''################################################################################
  ''** Function Name   : FlushToChr
  ''**--------------------------------------------------------------------------------
  ''** Function Arguments:
  ''**                     ChrBuf() - Ref bytes type array
  ''**                     FlsChr - character value to be assign
  ''**
  ''** Function Return type: None
  ''*****************
  Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)
    ''**********
    Dim Cnt As Integer
    ''**********

    Try
      ' Overwrites every element of the existing array with the code of FlsChr and keeps its
      ' length, so a shorter text copied in afterwards ends in that character.
      For Cnt = 0 To ChrBuf.Length - 1
        ChrBuf(Cnt) = Asc(FlsChr)
      Next Cnt
    Catch ex As Exception
      ' Errors are dropped without a message, so the caller cannot tell that the fill did not
      ' complete.
      If False Then MsgBox("FlushToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
    End Try
  End Sub


#End Region


End Class
End Namespace
