' Collects the settings of three sound tab pages from the form's controls into the configuration
' structures CnfgSnd45Prm and CnfgSnd67Prm. Each page's sound-type options are packed into one
' 16-bit word, its SndTable row is flattened into a pair list, and its text labels are stored as
' byte buffers. The pack and unpack pairs for sound words and input words share one bit layout
' whose fields cover all sixteen bits, so any word unpacked and packed again comes back unchanged.
' Every method swallows its exceptions, so a failure part way keeps the earlier writes and skips
' the later ones.
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the controls suffixed Snd6 and stores them in the Snd5 members of CnfgSnd45Prm and in
    ''' index 5 of SndTable, as its own label says. The four flag bits are set in InpPrmStrctr
    ''' alongside their limits, and the word is packed only after every field is set. SndTable and
    ''' the target byte buffers must already exist, because this method only writes into them.
    ''' </summary>
    Private Sub GetPageSnd6Config()

        '** Sound 5 **
        Dim Cntr As Integer, NumparamPerByte As UShort
        Dim InpPrmStrctr As SndTypDataPars
        Dim InpDataPrmLcdStr() As Byte

        Dim LowAlrmInpDataPrmLcdStr() As Byte, HighAlrmInpDataPrmLcdStr() As Byte
        Dim StrCntr1 As Integer, StrCntr2 As Integer, StrCntr3 As Integer

        Dim LowAlrmEnbCtrl As Boolean, LowWarnEnbCtrl As Boolean
        Dim HighAlrmEnbCtrl As Boolean, HighWarnEnbCtrl As Boolean

        Try

            ''******************************************************************************
            '**/ Snd 5 Tab page /**
            '** Sound type param list **-

            ' -** Prm 3 **-
            ' SndTyp - bit (3 - 0)
            InpPrmStrctr.SndTyp = CmbBx_SndTyp_Snd6.SelectedIndex

            ' UnUsed - bit (6 - 4)
            InpPrmStrctr.UnUsed = 0

            ' AlarmLvl - bit ( 7 )
            InpPrmStrctr.AlarmLvl = CmbBx_AlrmTyp_Snd6.SelectedIndex

            ' AlarmHnd - bit (9 - 8)
            InpPrmStrctr.AlarmHnd = CmbBx_AlrmHndl_Snd6.SelectedIndex

            ' AlarmOpn - bit (11 - 10)
            InpPrmStrctr.AlarmOpn = CmbBx_OpnAlrm_Snd6.SelectedIndex

            ' LoAlrm - bit (12)
            LowAlrmEnbCtrl = ChckBx_LowAlrmEnb_Snd6.Checked

            ' Each enable box sets one flag bit and picks the stored limit. When enabled, the
            ' spinner value is scaled by ten to a Short, so 12.5 becomes 125. When disabled, 0 is
            ' stored whatever the spinner shows. A scaled value beyond the Short range, such as
            ' 3300 giving 33000, overflows CShort. The catch then ends the method with the
            ' remaining fields unwritten.
            If LowAlrmEnbCtrl = True Then
                InpPrmStrctr.LoAlrm = 1
                CnfgSnd45Prm.Snd5LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd6.Value * 10)

            Else
                InpPrmStrctr.LoAlrm = 0
                CnfgSnd45Prm.Snd5LowAlrmLim = 0

            End If

            ' LoWarn - bit (13)
            LowWarnEnbCtrl = ChckBx_LowWarnEnb_Snd6.Checked

            ' Same rule as the low alarm: bit 13 and a limit scaled by ten, or 0 when unchecked.
            If LowWarnEnbCtrl = True Then
                InpPrmStrctr.LoWarn = 1
                CnfgSnd45Prm.Snd5LowWarnLim = CShort(NumUpDwn_LowWarn_Snd6.Value * 10)

            Else
                InpPrmStrctr.LoWarn = 0
                CnfgSnd45Prm.Snd5LowWarnLim = 0

            End If

            ' HiAlrm - bit (14)
            HighAlrmEnbCtrl = ChckBx_HighAlrmEnb_Snd6.Checked

            ' Bit 14 with the same scaling rule.
            If HighAlrmEnbCtrl = True Then
                InpPrmStrctr.HiAlrm = 1
                CnfgSnd45Prm.Snd5HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd6.Value * 10)

            Else
                InpPrmStrctr.HiAlrm = 0
                CnfgSnd45Prm.Snd5HighAlrmLim = 0

            End If

            ' HiWarn - bit (15)
            HighWarnEnbCtrl = ChckBx_HighWarnEnb_Snd6.Checked

            ' Bit 15, the top bit of the packed word, with the same scaling rule.
            If HighWarnEnbCtrl = True Then
                InpPrmStrctr.HiWarn = 1
                CnfgSnd45Prm.Snd5HighWarnLim = CShort(NumUpDwn_HighWarn_Snd6.Value * 10)

            Else
                InpPrmStrctr.HiWarn = 0
                CnfgSnd45Prm.Snd5HighWarnLim = 0

            End If

            '******************************************************************************

            ' Reverse parse the Sound Data and write the value to the configuration structure.
            NumparamPerByte = RevParseSndData(InpPrmStrctr)
            ' The packed word carries all nine fields. For example, SndTyp 3, AlarmLvl 1, AlarmHnd
            ' 2 and AlarmOpn 1, with only the low alarm enabled, give 0x0003 + 0x0080 + 0x0200 +
            ' 0x0400 + 0x1000 = 0x1683.
            CnfgSnd45Prm.Snd5TypParam = NumparamPerByte
            ''******************************************************************************

            For Cntr = 0 To 15

                ' Snd 5
                CnfgSnd45Prm.Snd5Table(Cntr * 2) = SndTable(5, Cntr, 0)
                ' Row 5 is flattened into pairs: entry Cntr goes to positions 2*Cntr and 2*Cntr+1,
                ' so Cntr 3 fills 6 and 7. The 16 rows fill positions 0 to 31, so Snd5Table needs
                ' at least 32 elements.
                CnfgSnd45Prm.Snd5Table((Cntr * 2) + 1) = SndTable(5, Cntr, 1)

            Next

            ''******************************************************************************

            ' Fill the Sound Name and Alarm Strings with 'Space'.
            FlushToChr(CnfgSnd45Prm.Snd5NameStr, " ")
            ' Padding with spaces first means a label shorter than its buffer ends in spaces
            ' rather than bytes left from an earlier call. The copy loops below only overwrite as
            ' many bytes as the text has.
            FlushToChr(CnfgSnd45Prm.Snd5LowAlrmStr, " ")
            FlushToChr(CnfgSnd45Prm.Snd5HighAlrmStr, " ")

            ' Set the Sound Name String to the ASCII value
            InpDataPrmLcdStr = StrToChr(MskdTxtBx_SndName_Snd6.Text)
            ' For empty text StrToChr returns an empty array, so StrCntr1 is -1, the loop does
            ' nothing, and the name stays all spaces.
            StrCntr1 = (InpDataPrmLcdStr.Length) - 1

            ' Set Sound Name String to the respective ASCII values.
            For Cntr = 0 To StrCntr1
                ' Text longer than Snd5NameStr raises an index exception here. The catch then
                ' stops the method, so both alarm labels stay all spaces.
                CnfgSnd45Prm.Snd5NameStr(Cntr) = InpDataPrmLcdStr(Cntr)

            Next

            LowAlrmInpDataPrmLcdStr = StrToChr(MskdTxtBx_LowAlrm_Snd6.Text)
            StrCntr2 = (LowAlrmInpDataPrmLcdStr.Length) - 1

            For Cntr = 0 To StrCntr2
                ' The same copy rule applies to the low alarm label: shorter text leaves trailing
                ' spaces, and longer text ends the method before the high alarm label is written.
                CnfgSnd45Prm.Snd5LowAlrmStr(Cntr) = LowAlrmInpDataPrmLcdStr(Cntr)

            Next

            HighAlrmInpDataPrmLcdStr = StrToChr(MskdTxtBx_HighAlrm_Snd6.Text)
            StrCntr3 = (HighAlrmInpDataPrmLcdStr.Length) - 1

            For Cntr = 0 To StrCntr3
                CnfgSnd45Prm.Snd5HighAlrmStr(Cntr) = HighAlrmInpDataPrmLcdStr(Cntr)

            Next

        Catch Except As Exception
            ' The message box sits under a constant False, so an exception ends the method
            ' silently and keeps whatever was written before it.
            If (False) Then
                MsgBox("GetPageSnd6Config() : ---> " + Except.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Same steps as GetPageSnd6Config, but it reads the controls suffixed Snd7 and writes the Snd6
    ''' members of CnfgSnd67Prm and index 6 of SndTable.
    ''' </summary>
    Private Sub GetPageSnd7Config()

        '** Sound 6 **
        Dim Cntr As Integer, NumparamPerByte As UShort
        Dim InpPrmStrctr As SndTypDataPars
        Dim InpDataPrmLcdStr1() As Byte

        Dim LowAlrmInpDataPrmLcdStr() As Byte, HighAlrmInpDataPrmLcdStr() As Byte
        Dim StrCntr1 As Integer, StrCntr2 As Integer, StrCntr3 As Integer
        Dim LowAlrmEnbCtrl As Boolean, LowWarnEnbCtrl As Boolean
        Dim HighAlrmEnbCtrl As Boolean, HighWarnEnbCtrl As Boolean

        Try

            ''******************************************************************************
            '**/ Snd 6 Tab page /**
            '** Sound type param list **-

            ' -** Prm 3 **-
            ' SndTyp - bit (3 - 0)
            InpPrmStrctr.SndTyp = CmbBx_SndTyp_Snd7.SelectedIndex

            ' UnUsed - bit (6 - 4)
            InpPrmStrctr.UnUsed = 0

            ' AlarmLvl - bit ( 7 )
            InpPrmStrctr.AlarmLvl = CmbBx_AlrmTyp_Snd7.SelectedIndex

            ' AlarmHnd - bit (9 - 8)
            InpPrmStrctr.AlarmHnd = CmbBx_AlrmHndl_Snd7.SelectedIndex

            ' AlarmOpn - bit (11 - 10)
            InpPrmStrctr.AlarmOpn = CmbBx_OpnAlrm_Snd7.SelectedIndex

            ' LoAlrm - bit (12)
            LowAlrmEnbCtrl = ChckBx_LowAlrmEnb_Snd7.Checked

            If LowAlrmEnbCtrl = True Then
                InpPrmStrctr.LoAlrm = 1
                ' Enabled limits are stored as tenths in a Short, for example 4.2 as 42. Unchecked
                ' limits are stored as 0.
                CnfgSnd67Prm.Snd6LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd7.Value * 10)

            Else
                InpPrmStrctr.LoAlrm = 0
                CnfgSnd67Prm.Snd6LowAlrmLim = 0

            End If

            ' LoWarn - bit (13)
            LowWarnEnbCtrl = ChckBx_LowWarnEnb_Snd7.Checked

            If LowWarnEnbCtrl = True Then
                InpPrmStrctr.LoWarn = 1
                CnfgSnd67Prm.Snd6LowWarnLim = CShort(NumUpDwn_LowWarn_Snd7.Value * 10)

            Else
                InpPrmStrctr.LoWarn = 0
                CnfgSnd67Prm.Snd6LowWarnLim = 0

            End If

            ' HiAlrm - bit (14)
            HighAlrmEnbCtrl = ChckBx_HighAlrmEnb_Snd7.Checked

            If HighAlrmEnbCtrl = True Then
                InpPrmStrctr.HiAlrm = 1
                CnfgSnd67Prm.Snd6HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd7.Value * 10)

            Else
                InpPrmStrctr.HiAlrm = 0
                CnfgSnd67Prm.Snd6HighAlrmLim = 0

            End If

            ' HiWarn - bit (15)
            HighWarnEnbCtrl = ChckBx_HighWarnEnb_Snd7.Checked

            If HighWarnEnbCtrl = True Then
                InpPrmStrctr.HiWarn = 1
                CnfgSnd67Prm.Snd6HighWarnLim = CShort(NumUpDwn_HighWarn_Snd7.Value * 10)

            Else
                InpPrmStrctr.HiWarn = 0
                CnfgSnd67Prm.Snd6HighWarnLim = 0

            End If

            '******************************************************************************
            '******************************************************************************

            ' Reverse parse the Sound Data and write the value to the configuration structure.
            NumparamPerByte = RevParseSndData(InpPrmStrctr)
            ' Snd6TypParam receives the word packed from this page's combo indexes and four flag
            ' bits.
            CnfgSnd67Prm.Snd6TypParam = NumparamPerByte
            ''******************************************************************************

            For Cntr = 0 To 15

                ' Snd 6
                CnfgSnd67Prm.Snd6Table(Cntr * 2) = SndTable(6, Cntr, 0)
                ' Row 6 is flattened so that column 0 of entry Cntr lands at even position 2*Cntr
                ' and column 1 at the following odd position.
                CnfgSnd67Prm.Snd6Table((Cntr * 2) + 1) = SndTable(6, Cntr, 1)

            Next

            ''******************************************************************************

            ' Fill the Sound Name and Alarm Strings with 'Space'.
            FlushToChr(CnfgSnd67Prm.Snd6NameStr, " ")
            FlushToChr(CnfgSnd67Prm.Snd6LowAlrmStr, " ")
            FlushToChr(CnfgSnd67Prm.Snd6HighAlrmStr, " ")

            ' Set the Sound Name String to the ASCII value
            InpDataPrmLcdStr1 = StrToChr(MskdTxtBx_SndName_Snd7.Text)
            ' An empty name leaves StrCntr1 at -1, so the copy loop is skipped and the buffer
            ' keeps its spaces.
            StrCntr1 = (InpDataPrmLcdStr1.Length) - 1

            ' Set Sound Name String to the respective ASCII values.
            For Cntr = 0 To StrCntr1
                CnfgSnd67Prm.Snd6NameStr(Cntr) = InpDataPrmLcdStr1(Cntr)

            Next

            LowAlrmInpDataPrmLcdStr = StrToChr(MskdTxtBx_LowAlrm_Snd7.Text)
            StrCntr2 = (LowAlrmInpDataPrmLcdStr.Length) - 1

            For Cntr = 0 To StrCntr2
                CnfgSnd67Prm.Snd6LowAlrmStr(Cntr) = LowAlrmInpDataPrmLcdStr(Cntr)

            Next

            HighAlrmInpDataPrmLcdStr = StrToChr(MskdTxtBx_HighAlrm_Snd7.Text)
            StrCntr3 = (HighAlrmInpDataPrmLcdStr.Length) - 1

            For Cntr = 0 To StrCntr3
                CnfgSnd67Prm.Snd6HighAlrmStr(Cntr) = HighAlrmInpDataPrmLcdStr(Cntr)

            Next

        Catch Except As Exception
            If (False) Then
                MsgBox("GetPageSnd7Config() : ---> " + Except.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Reads the controls suffixed Snd8 into the Snd7 members of CnfgSnd67Prm and index 7 of
    ''' SndTable. It and GetPageSnd7Config both write CnfgSnd67Prm, but they touch different
    ''' members, so their call order does not change the result.
    ''' </summary>
    Private Sub GetPageSnd8Config()

        '** Sound 7 **
        Dim Cntr As Integer, NumparamPerByte As UShort
        Dim InpPrmStrctr As SndTypDataPars
        Dim InpDataPrmLcdStr1() As Byte

        Dim LowAlrmInpDataPrmLcdStr() As Byte, HighAlrmInpDataPrmLcdStr() As Byte
        Dim StrCntr1 As Integer, StrCntr2 As Integer, StrCntr3 As Integer
        Dim LowAlrmEnbCtrl As Boolean, LowWarnEnbCtrl As Boolean
        Dim HighAlrmEnbCtrl As Boolean, HighWarnEnbCtrl As Boolean

        Try

            ''******************************************************************************
            '**/ Snd 7 Tab page /**
            '** Sound type param list **-

            ' -** Prm 3 **-
            ' SndTyp - bit (3 - 0)
            InpPrmStrctr.SndTyp = CmbBx_SndTyp_Snd8.SelectedIndex

            ' UnUsed - bit (6 - 4)
            InpPrmStrctr.UnUsed = 0

            ' AlarmLvl - bit ( 7 )
            InpPrmStrctr.AlarmLvl = CmbBx_AlrmTyp_Snd8.SelectedIndex

            ' AlarmHnd - bit (9 - 8)
            InpPrmStrctr.AlarmHnd = CmbBx_AlrmHndl_Snd8.SelectedIndex

            ' AlarmOpn - bit (11 - 10)
            InpPrmStrctr.AlarmOpn = CmbBx_OpnAlrm_Snd8.SelectedIndex

            ' LoAlrm - bit (12)
            LowAlrmEnbCtrl = ChckBx_LowAlrmEnb_Snd8.Checked

            If LowAlrmEnbCtrl = True Then
                InpPrmStrctr.LoAlrm = 1
                ' Scaled by ten as on the other pages; a disabled alarm stores 0, not the spinner
                ' value.
                CnfgSnd67Prm.Snd7LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd8.Value * 10)

            Else
                InpPrmStrctr.LoAlrm = 0
                CnfgSnd67Prm.Snd7LowAlrmLim = 0

            End If

            ' LoWarn - bit (13)
            LowWarnEnbCtrl = ChckBx_LowWarnEnb_Snd8.Checked

            If LowWarnEnbCtrl = True Then
                InpPrmStrctr.LoWarn = 1
                CnfgSnd67Prm.Snd7LowWarnLim = CShort(NumUpDwn_LowWarn_Snd8.Value * 10)

            Else
                InpPrmStrctr.LoWarn = 0
                CnfgSnd67Prm.Snd7LowWarnLim = 0

            End If

            ' HiAlrm - bit (14)
            HighAlrmEnbCtrl = ChckBx_HighAlrmEnb_Snd8.Checked

            If HighAlrmEnbCtrl = True Then
                InpPrmStrctr.HiAlrm = 1
                CnfgSnd67Prm.Snd7HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd8.Value * 10)

            Else
                InpPrmStrctr.HiAlrm = 0
                CnfgSnd67Prm.Snd7HighAlrmLim = 0

            End If

            ' HiWarn - bit (15)
            HighWarnEnbCtrl = ChckBx_HighWarnEnb_Snd8.Checked

            If HighWarnEnbCtrl = True Then
                InpPrmStrctr.HiWarn = 1
                CnfgSnd67Prm.Snd7HighWarnLim = CShort(NumUpDwn_HighWarn_Snd8.Value * 10)

            Else
                InpPrmStrctr.HiWarn = 0
                CnfgSnd67Prm.Snd7HighWarnLim = 0

            End If

            '******************************************************************************
            '******************************************************************************

            ' Reverse parse the Sound Data and write the value to the configuration structure.
            NumparamPerByte = RevParseSndData(InpPrmStrctr)
            ' Snd7TypParam receives the packed word for this page.
            CnfgSnd67Prm.Snd7TypParam = NumparamPerByte
            ''******************************************************************************

            For Cntr = 0 To 15

                ' Snd 7
                CnfgSnd67Prm.Snd7Table(Cntr * 2) = SndTable(7, Cntr, 0)
                ' Index 7 of SndTable must hold at least 16 rows with two columns, or the loop
                ' throws and the labels below are not written.
                CnfgSnd67Prm.Snd7Table((Cntr * 2) + 1) = SndTable(7, Cntr, 1)

            Next

            ''******************************************************************************

            ' Fill the Sound Name and Alarm Strings with 'Space'.
            FlushToChr(CnfgSnd67Prm.Snd7NameStr, " ")
            FlushToChr(CnfgSnd67Prm.Snd7LowAlrmStr, " ")
            FlushToChr(CnfgSnd67Prm.Snd7HighAlrmStr, " ")

            ' Set the Sound Name String to the ASCII value
            InpDataPrmLcdStr1 = StrToChr(MskdTxtBx_SndName_Snd8.Text)
            StrCntr1 = (InpDataPrmLcdStr1.Length) - 1

            ' Set Sound Name String to the respective ASCII values.
            For Cntr = 0 To StrCntr1
                CnfgSnd67Prm.Snd7NameStr(Cntr) = InpDataPrmLcdStr1(Cntr)

            Next

            LowAlrmInpDataPrmLcdStr = StrToChr(MskdTxtBx_LowAlrm_Snd8.Text)
            StrCntr2 = (LowAlrmInpDataPrmLcdStr.Length) - 1

            For Cntr = 0 To StrCntr2
                CnfgSnd67Prm.Snd7LowAlrmStr(Cntr) = LowAlrmInpDataPrmLcdStr(Cntr)

            Next

            HighAlrmInpDataPrmLcdStr = StrToChr(MskdTxtBx_HighAlrm_Snd8.Text)
            StrCntr3 = (HighAlrmInpDataPrmLcdStr.Length) - 1

            For Cntr = 0 To StrCntr3
                CnfgSnd67Prm.Snd7HighAlrmStr(Cntr) = HighAlrmInpDataPrmLcdStr(Cntr)

            Next

        Catch Except As Exception
            If (False) Then
                MsgBox("GetPageSnd8Config() : ---> " + Except.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Splits a 16-bit input word into seven fields by masking the lowest bits and shifting right
    ''' past them. The layout is bits 0-6 InpFunc, 7 LatchTyp, 8-9 AlarmTyp, 10-11 SmplTyp, 12
    ''' ContcTyp, 13 SwtchTyp and 14-15 InpDly. For 0xC085 this gives InpFunc 5, LatchTyp 1 and
    ''' InpDly 3, with the rest 0.
    ''' </summary>
    Private Function ParseInputData(ByVal Val As UShort) As INDataPars

        ' Parses the Input Data Parameters
        Dim RetVal As INDataPars, result As UShort

        Try

            result = Val

            ' Parsing the INP Data according to the structure.
            RetVal.InpFunc = CType(result And &H7FUS, UShort)
            ' Each shift must equal the width of the mask just used, or the next field would read
            ' bits from its neighbour.
            result = result >> 7

            RetVal.LatchTyp = CType(result And &H1US, UShort)
            result = result >> 1

            RetVal.AlarmTyp = CType(result And &H3US, UShort)
            result = result >> 2

            RetVal.SmplTyp = CType(result And &H3US, UShort)
            result = result >> 2

            RetVal.ContcTyp = CType(result And &H1US, UShort)
            result = result >> 1

            RetVal.SwtchTyp = CType(result And &H1US, UShort)
            result = result >> 1

            ' After 14 bits are consumed only two remain, so no further shift is needed.
            RetVal.InpDly = CType(result And &H3US, UShort)

            Return (RetVal)

        Catch Except As Exception
            If (False) Then
                MsgBox("ParseInputData() : ---> " + Except.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

            ' On failure every field is zero, the same result as parsing the word 0.
            RetVal.InpFunc = 0
            RetVal.LatchTyp = 0
            RetVal.AlarmTyp = 0
            RetVal.SmplTyp = 0
            RetVal.ContcTyp = 0
            RetVal.SwtchTyp = 0
            RetVal.InpDly = 0

            Return (RetVal)

        End Try

    End Function

    ''' <summary>
    ''' Packs the seven fields back into the layout ParseInputData reads. Each field is shifted to
    ''' its position and masked to its width, so an oversized value cannot spill into a neighbour;
    ''' LatchTyp 3, for example, contributes only 0x80. Because the masked pieces never overlap,
    ''' adding them equals OR-ing them, and 0xC085 unpacked and packed again gives 0xC085.
    ''' </summary>
    Private Function RevParseInputData(ByVal Strctr As INDataPars) As UShort

        ' Reverse Parses the Input Data Parameters

        Dim RetVal As UShort, TempStrctr As INDataPars

        Try

            RetVal = &H0US

            TempStrctr = Strctr
            RetVal = CType(Strctr.InpFunc And &H7FUS, UShort)
            RetVal = CType(RetVal + CType((Strctr.LatchTyp << 7) And &H80US, UShort), UShort)

            RetVal = CType(RetVal + CType((Strctr.AlarmTyp << 8) And &H300US, UShort), UShort)
            RetVal = CType(RetVal + CType((Strctr.SmplTyp << 10) And &HC00US, UShort), UShort)

            RetVal = CType(RetVal + CType((Strctr.ContcTyp << 12) And &H1000US, UShort), UShort)
            RetVal = CType(RetVal + CType((Strctr.SwtchTyp << 13) And &H2000US, UShort), UShort)

            RetVal = CType(RetVal + CType((Strctr.InpDly << 14) And &HC000US, UShort), UShort)

            Return (RetVal)

        Catch Except As Exception
            If (False) Then
                MsgBox("RevParseInputData() : ---> " + Except.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

            ' A failure returns 0, which decodes to all fields zero.
            Return (&H0US)

        End Try

    End Function

    ''' <summary>
    ''' Splits a sound word into nine fields in the layout RevParseSndData packs: bits 0-3 SndTyp,
    ''' 4-6 UnUsed, 7 AlarmLvl, 8-9 AlarmHnd, 10-11 AlarmOpn, 12 LoAlrm, 13 LoWarn, 14 HiAlrm and 15
    ''' HiWarn. Tracing 0x1683: SndTyp 3 leaves 0x168, UnUsed 0 leaves 0x2D, AlarmLvl 1 leaves 0x16,
    ''' AlarmHnd 2 leaves 0x5, AlarmOpn 1 leaves 1, and LoAlrm 1.
    ''' </summary>
    Private Function ParseSndData(ByVal Val As UShort) As SndTypDataPars

        ' Parses the Sound Parameters
        Dim RetVal As SndTypDataPars, result As UShort

        Try

            result = Val

            ' Parsing the Snd Data according to the structure.
            RetVal.SndTyp = CType(result And &HFUS, UShort)
            result = result >> 4

            ' UnUsed is extracted rather than skipped, so these three bits survive a round trip
            ' through RevParseSndData.
            RetVal.UnUsed = CType(result And &H7US, UShort)
            result = result >> 3

            RetVal.AlarmLvl = CType(result And &H1US, UShort)
            result = result >> 1

            RetVal.AlarmHnd = CType(result And &H3US, UShort)
            result = result >> 2

            RetVal.AlarmOpn = CType(result And &H3US, UShort)
            result = result >> 2

            RetVal.LoAlrm = CType(result And &H1US, UShort)
            result = result >> 1

            RetVal.LoWarn = CType(result And &H1US, UShort)
            result = result >> 1

            RetVal.HiAlrm = CType(result And &H1US, UShort)
            result = result >> 1

            ' After 15 bits are consumed only HiWarn remains, so no final shift is needed.
            RetVal.HiWarn = CType(result And &H1US, UShort)

            Return (RetVal)

        Catch Except As Exception
            If (False) Then
                MsgBox("ParseSndData() : ---> " + Except.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

            ' On failure every field is zero, matching the parse of word 0.
            RetVal.SndTyp = 0
            RetVal.UnUsed = 0
            RetVal.AlarmLvl = 0
            RetVal.AlarmHnd = 0
            RetVal.AlarmOpn = 0
            RetVal.LoAlrm = 0
            RetVal.LoWarn = 0
            RetVal.HiAlrm = 0
            RetVal.HiWarn = 0

            Return (RetVal)

        End Try

    End Function

    ''' <summary>
    ''' Packs the nine sound fields into one word, each shifted to its position and masked to its
    ''' width so neighbours never overlap. The page readers always pass UnUsed 0, so bits 4-6 of the
    ''' words they store are clear.
    ''' </summary>
    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UShort

        ' Reverse Parses the Snd Data Parameters

        Dim RetVal As UShort, TempStrctr As SndTypDataPars

        Try

            RetVal = &H0US

            TempStrctr = Strctr
            RetVal = CType(Strctr.SndTyp And &HFUS, UShort)
            RetVal = CType(RetVal + CType((Strctr.UnUsed << 4) And &H70US, UShort), UShort)

            RetVal = CType(RetVal + CType((Strctr.AlarmLvl << 7) And &H80US, UShort), UShort)
            RetVal = CType(RetVal + CType((Strctr.AlarmHnd << 8) And &H300US, UShort), UShort)

            RetVal = CType(RetVal + CType((Strctr.AlarmOpn << 10) And &HC00US, UShort), UShort)
            RetVal = CType(RetVal + CType((Strctr.LoAlrm << 12) And &H1000US, UShort), UShort)

            RetVal = CType(RetVal + CType((Strctr.LoWarn << 13) And &H2000US, UShort), UShort)
            RetVal = CType(RetVal + CType((Strctr.HiAlrm << 14) And &H4000US, UShort), UShort)

            ' HiWarn 1 shifted by 15 gives 0x8000, the top bit of the UShort.
            RetVal = CType(RetVal + CType((Strctr.HiWarn << 15) And &H8000US, UShort), UShort)

            Return (RetVal)

        Catch Except As Exception
            If (False) Then
                MsgBox("RevParseSndData() : ---> " + Except.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

            ' A failure yields 0, the word for all fields off.
            Return (&H0US)

        End Try

    End Function

    ''' <summary>
    ''' Builds a string with one character per byte through Chr, so the result has the buffer's
    ''' length and an empty buffer gives "". It reverses StrToChr for characters whose codes fit in
    ''' a byte.
    ''' </summary>
    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String

        ' Converting Character Buffer to String
        Dim BytesMsgStr As String, TmpCntr2 As Integer

        Try

            BytesMsgStr = ""

            For TmpCntr2 = 0 To ChrBuf.Length - 1
                BytesMsgStr += CType(Microsoft.VisualBasic.Chr(ChrBuf(TmpCntr2)), String)

            Next

            Return (BytesMsgStr)

        Catch Except As Exception
            If (False) Then
                MsgBox("ChrToStr() : ---> " + Except.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

            Return ("")

        End Try

    End Function

    ''' <summary>
    ''' Produces one byte per character through Asc, so "AB" becomes a two-byte array holding the
    ''' codes of A and B. An empty string gives an empty array, because ReDim with upper bound -1
    ''' allocates no elements.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()

        ' Converting String to Character Buffer
        Dim LcdChrVal As Byte, ChrBuf() As Byte, TmpCntr2 As Integer

        Try

            ReDim ChrBuf(LcdStr.Length - 1)

            ' Mid$ counts from 1, so the loop runs from 1 and stores at TmpCntr2 - 1.
            For TmpCntr2 = 1 To (LcdStr.Length)
                ' A character whose Asc code does not fit in a Byte makes this conversion throw,
                ' which sends control to the catch.
                LcdChrVal = CType(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid$(LcdStr, TmpCntr2, 1)), Byte)
                ChrBuf(TmpCntr2 - 1) = LcdChrVal

            Next

            Return (ChrBuf)

        Catch Except As Exception
            If (False) Then
                MsgBox("StrToChr() : ---> " + Except.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

            ' ReDim without Preserve creates a fresh zero-filled array of the string's length, so
            ' a failed conversion returns zeros rather than partial codes.
            ReDim ChrBuf(LcdStr.Length - 1)
            Return (ChrBuf)

        End Try

    End Function

    ''' <summary>
    ''' Overwrites every element of an existing buffer in place with the code of FlsChr, without
    ''' resizing or allocating. A buffer of Nothing fails on its Length inside the silent catch and
    ''' stays Nothing. A fill character whose code exceeds 255 fails on the first element and leaves
    ''' the buffer unchanged.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)

        ' Flushing a character buffer array with FlsChr
        Dim LcdChrVal As Byte, TmpCntr2 As Integer

        Try

            For TmpCntr2 = 0 To (ChrBuf.Length - 1)
                LcdChrVal = CType(Microsoft.VisualBasic.Asc(FlsChr), Byte)
                ChrBuf(TmpCntr2) = LcdChrVal

            Next

        Catch Except As Exception
            If (False) Then
                MsgBox("FlushToChr() : ---> " + Except.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

        End Try

    End Sub

#Region " TCTS configuration variables "

    ''' <summary>
    ''' The page readers read this array as SndTable(sound, row, column), with sound 5 to 7, row 0
    ''' to 15 and column 0 or 1. It must be dimensioned and filled before they run.
    ''' </summary>
    Public SndTable(,,) As Short

    ' I/O Configuration Structure
    Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr
    ''' <summary>
    ''' The page readers write the sound 5 members into CnfgSnd45Prm and the sound 6 and 7 members
    ''' into CnfgSnd67Prm. The byte buffers in both must already be allocated to their full lengths.
    ''' </summary>
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr

#End Region


End Class
End Namespace
