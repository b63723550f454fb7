Imports D9001D.ModBusRam
Imports D9001D.MBVariable
Imports System.IO
Imports D9001D.MainControlModule

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits Form

#Region "Methods"

    ''' <summary>
    ''' Fills page 1 from sender index 0 of CnfgSnd01Prm: type fields, characteristic table, names,
    ''' enable boxes and limits. Any exception ends the fill at that point with no message, because
    ''' debugCtrl is False; controls not reached yet keep their old values.
    ''' </summary>
    Private Sub SetPageSnd1Config()
        Try
            'Auslesen des ersten Konfigurationsbereiches: Sender_1 Konfigurationsdaten

            '----------------------------------------------------------------------------
            '               C N F G _ S N D 0 1 _ P R M

            'Control: Parse and show Sender_0 Type (IMG) (Sensortyp, Phys. Einheit, Vachkommastellen etc.
            Dim Snd0TypPar_U16 As UInt16 = CnfgSnd01Prm.Snd0TypParam
            ' Splits the 16-bit type word into the fields used below: type, alarm level, handling,
            ' open alarm and the four enable flags.
            Dim SndTypPars As SndTypDataPars = ParseSndData(Snd0TypPar_U16)

            'Set Control-TextInput-Values 
            SetCmbBxIndex(CmbBx_SndTyp_Snd1, SndTypPars.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, SndTypPars.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, SndTypPars.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, SndTypPars.AlarmOpn)

            'Read: Konfigurationsbereich Daten
            For lp As Integer = 0 To 15
                ' The device table holds 16 points with two values each, interleaved: point 3 uses
                ' elements 6 and 7. SndUsr_Define is scratch shared by all three pages; the copy
                ' that stays is in SndTable under sender index 0.
                SndUsr_Define(lp, 0) = CnfgSnd01Prm.Snd0Table(lp * 2)
                SndUsr_Define(lp, 1) = CnfgSnd01Prm.Snd0Table(lp * 2 + 1)
            Next
            ' SndTable must be filled before CompareSender, which receives it. CompareSender also
            ' reads CmbBx_SndTyp_Snd1.SelectedIndex, so that combo box has to be set first, as
            ' done above.
            For lp As Integer = 0 To 15
                SndTable(0, lp, 0) = SndUsr_Define(lp, 0)
                SndTable(0, lp, 1) = SndUsr_Define(lp, 1)
            Next

            'Set MinMaxValues Senderkennlinie
            SetMaxValSndCntrl(0)

            'Umrechnen erfasster Raw Values to senseable values
            Dim sndTypeStr As String = CompareSender(listOfSenderValuesDict, 16, SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, allSenderTypeDict, allSenderDict)
            ' The combo box gets the type text that CompareSender derived from the table just
            ' loaded.
            CmbBx_InpTyp_Snd1.SelectedItem = sndTypeStr

            '----------------------------------------------------------------------------
            '           L O W / H I G H   T Y P E - W A R N I N G / A L A R M   -  S T R I N G
            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)        'Set Alarm Name
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)     'Set LowAlarmTyp_String
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)   'Set HiAlarmTyp_String

            '----------------------------------------------------------------------------
            '           S E T   C H K B O X   E N A B L E    
            'Read/Show: Checkboxes Types EnableState
            If SndTypPars.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd1.Checked = False
            End If
            If SndTypPars.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd1.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd1.Checked = False
            End If
            If SndTypPars.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd1.Checked = False
            End If
            If SndTypPars.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd1.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd1.Checked = False
            End If

            '----------------------------------------------------------------------------
            '           S E T  A L A R M  -  L E V E L
            'Control: Low/Hi-TypeAtm/Warning-Level: NumericUpDownControl + TrackBarsControl
            'Read: Read Low/Hi-TypeAlarm-Level + Set sliderposition
            Dim sndAlrmVal_D As New Decimal
            Dim sndAlrmVal_S16 As Int16 = 0

            'LowAlarmLevel
            If ChckBx_LowAlrmEnb_Snd1.Checked = True Then
                ' Limits are stored in tenths of a unit as Int16. The value is clamped to the
                ' slider range first, because TrackBar.Value throws outside Minimum..Maximum and
                ' the catch would then skip every later limit.
                sndAlrmVal_S16 = CnfgSnd01Prm.Snd0LowAlrmLim
                If (sndAlrmVal_S16 > TrckBr_LowAlrm_Snd1.Maximum) Then sndAlrmVal_S16 = TrckBr_LowAlrm_Snd1.Maximum
                If (sndAlrmVal_S16) < TrckBr_LowAlrm_Snd1.Minimum Then sndAlrmVal_S16 = TrckBr_LowAlrm_Snd1.Minimum

                TrckBr_LowAlrm_Snd1.Value = sndAlrmVal_S16    'Set Value of LowAlarmSlider
                sndAlrmVal_D = sndAlrmVal_S16             'Set Value of NumericUpDown
                ' Decimal division keeps the tenth exact: a raw 235 shows 23.5 and a raw -15 shows
                ' -1.5. NumericUpDown.Value also throws when the result is outside its own range,
                ' so its range must cover the slider range divided by 10.
                NumUpDwn_LowAlrm_Snd1.Value = sndAlrmVal_D / 10
            End If
            'LowWarningLevel
            If ChckBx_LowWarnEnb_Snd1.Checked = True Then
                sndAlrmVal_S16 = CnfgSnd01Prm.Snd0LowWarnLim
                If (sndAlrmVal_S16 > TrckBr_LowWarn_Snd1.Maximum) Then sndAlrmVal_S16 = TrckBr_LowWarn_Snd1.Maximum
                If (sndAlrmVal_S16) < TrckBr_LowWarn_Snd1.Minimum Then sndAlrmVal_S16 = TrckBr_LowWarn_Snd1.Minimum

                TrckBr_LowWarn_Snd1.Value = sndAlrmVal_S16    'Set Value of LowWarnSlider
                sndAlrmVal_D = sndAlrmVal_S16             'Set Value of NumericUpDown 
                NumUpDwn_LowWarn_Snd1.Value = sndAlrmVal_D / 10
            End If
            'HighAlarmLevel
            If ChckBx_HighAlrmEnb_Snd1.Checked = True Then
                sndAlrmVal_S16 = CnfgSnd01Prm.Snd0HighAlrmLim
                If (sndAlrmVal_S16 > TrckBr_HighAlrm_Snd1.Maximum) Then sndAlrmVal_S16 = TrckBr_HighAlrm_Snd1.Maximum
                If (sndAlrmVal_S16) < TrckBr_HighAlrm_Snd1.Minimum Then sndAlrmVal_S16 = TrckBr_HighAlrm_Snd1.Minimum

                TrckBr_HighAlrm_Snd1.Value = sndAlrmVal_S16   'Set Value of HighAlarmSlider
                sndAlrmVal_D = sndAlrmVal_S16             'Set Value of NumericUpDown
                NumUpDwn_HighAlrm_Snd1.Value = sndAlrmVal_D / 10
            End If
            'HighWarningLevel
            If ChckBx_HighWarnEnb_Snd1.Checked = True Then
                sndAlrmVal_S16 = CnfgSnd01Prm.Snd0HighWarnLim
                If (sndAlrmVal_S16 > TrckBr_HighWarn_Snd1.Maximum) Then sndAlrmVal_S16 = TrckBr_HighWarn_Snd1.Maximum
                If (sndAlrmVal_S16) < TrckBr_HighWarn_Snd1.Minimum Then sndAlrmVal_S16 = TrckBr_HighWarn_Snd1.Minimum

                TrckBr_HighWarn_Snd1.Value = sndAlrmVal_S16    'Set Value of HighWarnSlider
                sndAlrmVal_D = sndAlrmVal_S16              'Set Value of NumericUpDown
                NumUpDwn_HighWarn_Snd1.Value = sndAlrmVal_D / 10
            End If
        Catch ex As Exception
            ' Set debugCtrl to True to see the exception text while debugging; otherwise errors
            ' are dropped.
            Dim debugCtrl As Boolean = False
            If debugCtrl = True Then MsgBox("SetPageSnd1Config() : ---> " & ex.Message,
                                            MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as page 1 for sender index 1, still read from CnfgSnd01Prm and stored in SndTable
    ''' under index 1.
    ''' </summary>
    Private Sub SetPageSnd2Config()
        Try
            'Auslesen des ersten Konfigurationsbereiches: Sender_1 Konfigurationsdaten
            '----------------------------------------------------------------------------
            '               C N F G _ S N D 0 1 _ P R M

            'Control: Parse and show Sender_0 Type (IMG) (Sensortyp, Phys. Einheit, Kommastellen etc.
            Dim Snd1TypPar_U16 As UInt16 = CnfgSnd01Prm.Snd1TypParam
            Dim SndTypPars As SndTypDataPars = ParseSndData(Snd1TypPar_U16)

            'Set Control-TextInput-Values 
            SetCmbBxIndex(CmbBx_SndTyp_Snd2, SndTypPars.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, SndTypPars.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, SndTypPars.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, SndTypPars.AlarmOpn)

            'Read: Konfigurationsbereich Daten
            For lp As Integer = 0 To 15
                SndUsr_Define(lp, 0) = CnfgSnd01Prm.Snd1Table(lp * 2)
                SndUsr_Define(lp, 1) = CnfgSnd01Prm.Snd1Table(lp * 2 + 1)
            Next
            For lp As Integer = 0 To 15
                SndTable(1, lp, 0) = SndUsr_Define(lp, 0)
                SndTable(1, lp, 1) = SndUsr_Define(lp, 1)
            Next

            'Set MinMaxValues Senderkennlinie
            SetMaxValSndCntrl(1)

            'Umrechnen erfasster Raw Values to senseable values
            Dim sndTypeStr As String = CompareSender(listOfSenderValuesDict, 16, SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd2.SelectedItem = sndTypeStr

            '----------------------------------------------------------------------------
            '           L O W / H I G H   T Y P E - W A R N I N G / A L A R M   -  S T R I N G
            'Read: Parse ALarm-String from D200 and set to Control-TextInput-values
            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)        'Set Alarm Name
            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)     'Set LowAlarmTyp_String
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)   'Set HiAlarmTyp_String

            '----------------------------------------------------------------------------
            '           S E T   C H K B O X   E N A B L E    
            'Read/Show: Checkboxes Types EnableState
            If SndTypPars.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd2.Checked = False
            End If
            If SndTypPars.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd2.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd2.Checked = False
            End If
            If SndTypPars.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd2.Checked = False
            End If
            If SndTypPars.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd2.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd2.Checked = False
            End If

            '----------------------------------------------------------------------------
            '           S E T  A L A R M  -  L E V E L
            'Control: Low/Hi-TypeAtm/Warning-Level: NumericUpDownControl + TrackBarsControl
            'Read: Read Low/Hi-TypeAlarm-Level + Set sliderposition
            Dim sndAlrmVal_D As New Decimal
            Dim sndAlrmVal_S16 As Int16 = 0

            'LowAlarmLevel
            If ChckBx_LowAlrmEnb_Snd2.Checked = True Then
                sndAlrmVal_S16 = CnfgSnd01Prm.Snd1LowAlrmLim
                If (sndAlrmVal_S16 > TrckBr_LowAlrm_Snd2.Maximum) Then sndAlrmVal_S16 = TrckBr_LowAlrm_Snd2.Maximum
                If (sndAlrmVal_S16) < TrckBr_LowAlrm_Snd2.Minimum Then sndAlrmVal_S16 = TrckBr_LowAlrm_Snd2.Minimum

                TrckBr_LowAlrm_Snd2.Value = sndAlrmVal_S16    'Set Value of LowAlarmSlider
                sndAlrmVal_D = sndAlrmVal_S16             'Set Value of NumericUpDown
                NumUpDwn_LowAlrm_Snd2.Value = sndAlrmVal_D / 10
            End If
            'LowWarningLevel
            If ChckBx_LowWarnEnb_Snd2.Checked = True Then
                sndAlrmVal_S16 = CnfgSnd01Prm.Snd1LowWarnLim
                If (sndAlrmVal_S16 > TrckBr_LowWarn_Snd2.Maximum) Then sndAlrmVal_S16 = TrckBr_LowWarn_Snd2.Maximum
                If (sndAlrmVal_S16) < TrckBr_LowWarn_Snd2.Minimum Then sndAlrmVal_S16 = TrckBr_LowWarn_Snd2.Minimum

                TrckBr_LowWarn_Snd2.Value = sndAlrmVal_S16    'Set Value of LowWarnSlider
                sndAlrmVal_D = sndAlrmVal_S16             'Set Value of NumericUpDown 
                NumUpDwn_LowWarn_Snd2.Value = sndAlrmVal_D / 10
            End If
            'HighAlarmLevel
            If ChckBx_HighAlrmEnb_Snd2.Checked = True Then
                sndAlrmVal_S16 = CnfgSnd01Prm.Snd1HighAlrmLim
                If (sndAlrmVal_S16 > TrckBr_HighAlrm_Snd2.Maximum) Then sndAlrmVal_S16 = TrckBr_HighAlrm_Snd2.Maximum
                If (sndAlrmVal_S16) < TrckBr_HighAlrm_Snd2.Minimum Then sndAlrmVal_S16 = TrckBr_HighAlrm_Snd2.Minimum

                TrckBr_HighAlrm_Snd2.Value = sndAlrmVal_S16   'Set Value of HighAlarmSlider
                sndAlrmVal_D = sndAlrmVal_S16             'Set Value of NumericUpDown
                NumUpDwn_HighAlrm_Snd2.Value = sndAlrmVal_D / 10
            End If
            'HighWarningLevel
            If ChckBx_HighWarnEnb_Snd2.Checked = True Then
                sndAlrmVal_S16 = CnfgSnd01Prm.Snd1HighWarnLim
                If (sndAlrmVal_S16 > TrckBr_HighWarn_Snd2.Maximum) Then sndAlrmVal_S16 = TrckBr_HighWarn_Snd2.Maximum
                If (sndAlrmVal_S16) < TrckBr_HighWarn_Snd2.Minimum Then sndAlrmVal_S16 = TrckBr_HighWarn_Snd2.Minimum

                TrckBr_HighWarn_Snd2.Value = sndAlrmVal_S16    'Set Value of HighWarnSlider
                sndAlrmVal_D = sndAlrmVal_S16           'Set Value of NumericUpDown
                NumUpDwn_HighWarn_Snd2.Value = sndAlrmVal_D / 10
            End If
        Catch ex As Exception
            Dim debugCtrl As Boolean = False
            If debugCtrl = True Then MsgBox("SetPageSnd2Config() : ---> " & ex.Message,
                                            MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps for sender index 2, read from CnfgSnd23Prm and stored in SndTable under index 2.
    ''' Page numbers are always one above the sender index.
    ''' </summary>
    Private Sub SetPageSnd3Config()
        Try
            'Auslesen des ersten Konfigurationsbereiches: Sender_1 Konfigurationsdaten
            '----------------------------------------------------------------------------
            '               C N F G _ S N D 0 1 _ P R M

            'Control: Parse and show Sender_0 Type (IMG) (Sensortyp, Phys. Einheit, Kommastellen etc.
            Dim Snd2TypPar_U16 As UInt16 = CnfgSnd23Prm.Snd2TypParam
            Dim SndTypPars As SndTypDataPars = ParseSndData(Snd2TypPar_U16)

            'Set Control-TextInput-Values 
            SetCmbBxIndex(CmbBx_SndTyp_Snd3, SndTypPars.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, SndTypPars.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, SndTypPars.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, SndTypPars.AlarmOpn)

            'Read: Konfigurationsbereich Daten
            For lp As Integer = 0 To 15
                SndUsr_Define(lp, 0) = CnfgSnd23Prm.Snd2Table(lp * 2)
                SndUsr_Define(lp, 1) = CnfgSnd23Prm.Snd2Table(lp * 2 + 1)
            Next
            For lp As Integer = 0 To 15
                SndTable(2, lp, 0) = SndUsr_Define(lp, 0)
                SndTable(2, lp, 1) = SndUsr_Define(lp, 1)
            Next

            'Set MinMaxValues Senderkennlinie
            SetMaxValSndCntrl(2)

            'Umrechnen erfasster Raw Values to senseable values
            Dim sndTypeStr As String = CompareSender(listOfSenderValuesDict, 16, SndTable, 2, CmbBx_SndTyp_Snd3.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd3.SelectedItem = sndTypeStr

            '----------------------------------------------------------------------------
            '           L O W / H I G H   T Y P E - W A R N I N G / A L A R M   -  S T R I N G
            'Read: Parse ALarm-String from D200 and set to Control-TextInput-values
            'Set Control-TextInput-Values      
            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)        'Set Alarm Name
            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)     'Set LowAlarmTyp_String
            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)   'Set HiAlarmTyp_String

            '----------------------------------------------------------------------------
            '           S E T   C H K B O X   E N A B L E    
            'Read/Show: Checkboxes Types EnableState
            If SndTypPars.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd3.Checked = False
            End If
            If SndTypPars.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd3.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd3.Checked = False
            End If
            If SndTypPars.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd3.Checked = False
            End If
            If SndTypPars.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd3.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd3.Checked = False
            End If

            '----------------------------------------------------------------------------
            '           S E T  A L A R M  -  L E V E L
            'Control: Low/Hi-TypeAtm/Warning-Level: NumericUpDownControl + TrackBarsControl
            'Read: Read Low/Hi-TypeAlarm-Level + Set sliderposition
            Dim sndAlrmVal_D As New Decimal
            Dim sndAlrmVal_S16 As Int16 = 0

            'LowAlarmLevel
            If ChckBx_LowAlrmEnb_Snd3.Checked = True Then
                sndAlrmVal_S16 = CnfgSnd23Prm.Snd2LowAlrmLim
                If (sndAlrmVal_S16 > TrckBr_LowAlrm_Snd3.Maximum) Then sndAlrmVal_S16 = TrckBr_LowAlrm_Snd3.Maximum
                If (sndAlrmVal_S16) < TrckBr_LowAlrm_Snd3.Minimum Then sndAlrmVal_S16 = TrckBr_LowAlrm_Snd3.Minimum

                TrckBr_LowAlrm_Snd3.Value = sndAlrmVal_S16    'Set Value of LowAlarmSlider
                sndAlrmVal_D = sndAlrmVal_S16             'Set Value of NumericUpDown
                NumUpDwn_LowAlrm_Snd3.Value = sndAlrmVal_D / 10
            End If
            'LowWarningLevel
            If ChckBx_LowWarnEnb_Snd3.Checked = True Then
                sndAlrmVal_S16 = CnfgSnd23Prm.Snd2LowWarnLim
                If (sndAlrmVal_S16 > TrckBr_LowWarn_Snd3.Maximum) Then sndAlrmVal_S16 = TrckBr_LowWarn_Snd3.Maximum
                If (sndAlrmVal_S16) < TrckBr_LowWarn_Snd3.Minimum Then sndAlrmVal_S16 = TrckBr_LowWarn_Snd3.Minimum

                TrckBr_LowWarn_Snd3.Value = sndAlrmVal_S16    'Set Value of LowWarnSlider
                sndAlrmVal_D = sndAlrmVal_S16             'Set Value of NumericUpDown
                NumUpDwn_LowWarn_Snd3.Value = sndAlrmVal_D / 10
            End If
            'HighAlarmLevel
            If ChckBx_HighAlrmEnb_Snd3.Checked = True Then
                sndAlrmVal_S16 = CnfgSnd23Prm.Snd2HighAlrmLim
                If (sndAlrmVal_S16 > TrckBr_HighAlrm_Snd3.Maximum) Then sndAlrmVal_S16 = TrckBr_HighAlrm_Snd3.Maximum
                If (sndAlrmVal_S16) < TrckBr_HighAlrm_Snd3.Minimum Then sndAlrmVal_S16 = TrckBr_HighAlrm_Snd3.Minimum

                TrckBr_HighAlrm_Snd3.Value = sndAlrmVal_S16   'Set Value of HighAlarmSlider
                sndAlrmVal_D = sndAlrmVal_S16             'Set Value of NumericUpDown
                NumUpDwn_HighAlrm_Snd3.Value = sndAlrmVal_D / 10
            End If
            'HighWarningLevel
            If ChckBx_HighWarnEnb_Snd3.Checked = True Then
                sndAlrmVal_S16 = CnfgSnd23Prm.Snd2HighWarnLim
                If (sndAlrmVal_S16 > TrckBr_HighWarn_Snd3.Maximum) Then sndAlrmVal_S16 = TrckBr_HighWarn_Snd3.Maximum
                If (sndAlrmVal_S16) < TrckBr_HighWarn_Snd3.Minimum Then sndAlrmVal_S16 = TrckBr_HighWarn_Snd3.Minimum

                TrckBr_HighWarn_Snd3.Value = sndAlrmVal_S16    'Set Value of HighWarnSlider
                sndAlrmVal_D = sndAlrmVal_S16             'Set Value of NumericUpDown
                NumUpDwn_HighWarn_Snd3.Value = sndAlrmVal_D / 10
            End If

        Catch ex As Exception
            Dim debugCtrl As Boolean = False
            If debugCtrl = True Then MsgBox("SetPageSnd3Config() : ---> " & ex.Message,
                                            MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the unit type of sender index 0 from objSenderChart_Glb, not from the combo box. The
    ''' labels show the current NumericUpDown values, so they are correct only after those values
    ''' are set.
    ''' </summary>
    Private Sub Rfrsh_Snd1_ValLbl()
        Dim typeIndex As Integer = objSenderChart_Glb.SndTypIx(0)

        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(typeIndex)(0)
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(typeIndex)(1)
        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd1.Value, typeIndex)
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd1.Value, typeIndex)
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd1.Value, typeIndex)
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd1.Value, typeIndex)
    End Sub

    Private Sub Rfrsh_Snd2_ValLbl()
        Dim typeIndex As Integer = objSenderChart_Glb.SndTypIx(1)
        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(typeIndex)(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(typeIndex)(1)
        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd2.Value, typeIndex)
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd2.Value, typeIndex)
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd2.Value, typeIndex)
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd2.Value, typeIndex)
    End Sub

    Private Sub Rfrsh_Snd3_ValLbl()
        Dim TypeIndex As Integer = objSenderChart_Glb.SndTypIx(2)
        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(TypeIndex)(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(TypeIndex)(1)
        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd3.Value, TypeIndex)
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd3.Value, TypeIndex)
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd3.Value, TypeIndex)
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd3.Value, TypeIndex)
    End Sub

    ''' <summary>
    ''' Only sets up request type 7 when AllEvntEnb is True; nothing is sent here. FastRqstRspns is
    ''' raised together with the pending flag.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Scd_Evnt_Read.Click
        '---------------------BL---------------------
        If AllEvntEnb = True Then
            RequestType = 7
            RequestPending = True
            FastRqstRspns = True
        End If
        '---------------------BL---------------------
    End Sub

    Private Sub EventRead()
        GetAllEvents()
    End Sub

    Private Sub EventWriteToFile()
        Try
            Dim saveEvntDlg As New SaveFileDialog    'SaveFileDialog
            Dim strMain(DtGrdVw_Event.ColumnCount) As String
            With saveEvntDlg

                .Title = languageDict("EventsSaveToFile")
                .AddExtension = True   'An der EndeEines Files ".CSV" automatisch anfügen 
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"  'Filter für mehrere Filenamen Suffix
                .FilterIndex = 1          'Initialer Filter
                .RestoreDirectory = True  'When set, ensures that the dialog restores the current Windows directory
                .InitialDirectory = EvntRcrdPathStr  'Initialverzeichnis

                'Define File-Savename 
                FileSaveTime = Now
                ' The file name is built as EventRecord_<device type>_ID<address padded to three
                ' digits>_<ddMMyy>_<HHmmss>; address 7 gives "ID007".
                .FileName = "EventRecord_" & DeviceTypNm(DeviceType) & "_ID" &
                                              String.Format("{0:000}", MBSlvAddrVar) & "_" &
                                              String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If .ShowDialog = DialogResult.OK Then

                    ' FilterIndex is 1-based: 1 is the CSV entry, and every other index saves as
                    ' text.
                    If .FilterIndex = 1 Then    'CSV-EventRecord

                        Dim fssv_Ok As Boolean = EventListSaveToCSV(.FileName, Me.DtGrdVw_Event)
                        If fssv_Ok = True Then
                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, languageDict("EventsSaveToFile"))
                            'Store the  specified( option...) data-worksheet-path
                            Dim pathOfFile As New IO.FileInfo(.FileName)
                            ' The chosen folder is remembered only after a successful save, so the
                            ' next dialog opens there. After a failed save the previous folder
                            ' stays.
                            EvntRcrdPathStr = pathOfFile.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If

                    Else ' (*.txt) typed EventRecord
                        Dim fssv_Ok As Boolean = EventListSaveToText(.FileName, Me.DtGrdVw_Event)

                        If fssv_Ok = True Then
                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, languageDict("EventsSaveToFile"))
                            'Store the  specified( option...) data-worksheet-path
                            Dim pathOfFile As New IO.FileInfo(.FileName)
                            EvntRcrdPathStr = pathOfFile.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If

                    End If
                End If
                'Free ressource
                .Dispose()
            End With
        Catch ex As Exception
            Dim debugCtrl As Boolean = False
            If debugCtrl = True Then MsgBox("EventWriteToFile() : ---> " & ex.Message,
                                            MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the read button but with request type 8, again only when AllEvntEnb is True.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Write_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Scd_Evnt_Write.Click
        '---------------------BL---------------------
        If AllEvntEnb = True Then
            RequestType = 8
            RequestPending = True
            FastRqstRspns = True
        End If
        '---------------------BL---------------------
    End Sub

    'Save EventRecord/EventList(DataGridView) to CSV-File
    ' row view in csv
    Public Function EventListSaveToCSV(filename As String, Dgv As DataGridView) As Boolean
        ' Header lines and cells are quoted and separated by ";", and every line ends with a
        ' trailing ";". The function returns False only when an error escapes the cell loop, after
        ' showing that message. Errors in single cells still give True.
        Try
            Dim strhead As String = ""
            Dim strMain As String = ""
            Dim memoEntry As String = ""
            Dim inString As String = ""
            Dim tindex = 0
            Dim Dgv_String As String = ""
            'Der Delimeter to seperate entries
            Dim Dlm_String = ";"
            'open the file outputstream

            Dim writer As New IO.StreamWriter(filename, False, System.Text.Encoding.UTF8)
            ' The writer opens with append set to False. Saving onto an existing file replaces
            ' the old content with this whole block.
            strhead = "" & Chr(34) & "Device Type : " & Chr(34) & Dlm_String & Chr(34) & DeviceTypNm(DeviceType) & Chr(34) & Dlm_String
            writer.WriteLine(strhead)
            strhead = "" & Chr(34) & "Device Address : " & Chr(34) & Dlm_String & Chr(34) & MBSlvAddrVar.ToString & Chr(34) & Dlm_String
            writer.WriteLine(strhead)
            ' The date is written as dd.MM.yy and the time as HH.mm.ss, both from the same
            ' FileSaveTime as the file name.
            strhead = "" & Chr(34) & "File Save Date : " & Chr(34) & Dlm_String & Chr(34) & String.Format("{0:dd.MM.yy}", FileSaveTime) & Chr(34) & Dlm_String
            writer.WriteLine(strhead)
            strhead = "" & Chr(34) & "File Save Time : " & Chr(34) & Dlm_String & Chr(34) & String.Format("{0:HH.mm.ss}", FileSaveTime) & Chr(34) & Dlm_String
            writer.WriteLine(strhead)
            writer.WriteLine()

            strhead = ""

            'Write ColumnHeader 
            For inx = 0 To Dgv.Columns.Count - 1
                strMain = ("" & strMain & Chr(34) & String.Format("{0}", Dgv.Columns(inx).HeaderText) & Chr(34) & Dlm_String)
            Next
            writer.WriteLine(strMain)

            Dim multiKtr As Integer = 0 'RecordSpaceCounter to avoid deviding errors line-space handling

            ' The last grid row is never written (RowCount - 2), which drops the new-row
            ' placeholder when the grid allows adding rows. With an empty grid the loop does not
            ' run and only the header block is written.
            For inx = 0 To Dgv.RowCount - 2
                inString = ""
                For inx2 = 0 To Dgv.Columns.Count - 1
                    Try
                        ' A cell whose Value is Nothing is written as an empty field, so the
                        ' later fields of that row keep their columns.
                        strhead = Convert.ToString(Dgv.Rows(inx).Cells(inx2).Value)
                        Dgv_String = strhead

                        ' Each CR LF pair becomes one space so a record stays on one line. InStr
                        ' is 1-based, so multiKtr is the CR position: for "ab" & vbCrLf & "cd"
                        ' (length 6) InStr gives 3, Substring(0, 2) is "ab", Substring(4, 2) is
                        ' "cd", giving "ab cd". A lone CR or LF is left as it is.
                        While Dgv_String.Contains(vbCrLf)
                            multiKtr = InStr(Dgv_String, vbCrLf)
                            Dgv_String = Dgv_String.Substring(0, multiKtr - 1) & " " & Dgv_String.Substring(multiKtr + 1, Dgv_String.Length - multiKtr - 1)
                        End While

                        inString = ("" & inString & Chr(34) & String.Format("{0}", Dgv_String) & Chr(34) & Dlm_String)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Next
                writer.WriteLine(inString)
                ' After every 25 data rows (inx 24, 49, ...) a blank line and the column header
                ' line are written again.
                If ((inx + 1) Mod 25 = 0) Then
                    writer.WriteLine()
                    writer.WriteLine(strMain)
                End If
            Next
            'write the file not forget
            writer.Close()
        Catch ex As Exception
            ' On False the caller shows no success message and does not change the stored folder.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False
        End Try
        Return True
    End Function


#End Region

End Class
End Namespace
