' Loads the stored settings of senders three to six into their pages on the main form. Each page
' method reads one sender's 16-bit type word, its 32-value table, its texts and its four limit
' setpoints from a configuration record. ParseSndData splits the type word, and the method fills
' combo boxes, check boxes, masked text boxes, track bars and numeric boxes. The table passes
' through ModBusRam.SndUsr_Define, which every call overwrites, into the sender's slot of the
' shared SndTable. Pages five and six load only when DeviceType is 1.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Security.AccessControl
Imports System.Threading.Thread
Imports System.Xml.Serialization

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits Form

#Region "GUI - Set Pages"
    ''' <summary>
    ''' Fills the sender three page from the Snd2 fields of CnfgSnd23Prm and slot 2 of SndTable, so
    ''' the page number runs one above the index used in the record and the table. The sender-type
    ''' combo box must be set before CompareSender runs, because its SelectedIndex is one of that
    ''' call's inputs.
    ''' </summary>
    Private Sub SetPageSnd3Config()
        Try
            Dim SndTypPar As UInt16
            Dim Index As Integer
            Dim sndName As String
            Dim sndTypAlrmPars As SndTypDataPars

            ' The sender type, the alarm settings and the four limit enable flags all come from
            ' this one 16-bit word, which ParseSndData splits into the fields of SndTypDataPars
            ' used below.
            SndTypPar = CnfgSnd23Prm.Snd2TypParam

            sndTypAlrmPars = ParseSndData(SndTypPar)
            SetCmbBxIndex(CmbBx_SndTyp_Snd3, sndTypAlrmPars.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, sndTypAlrmPars.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, sndTypAlrmPars.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, sndTypAlrmPars.AlarmOpn)

            For Index = 0 To 15
                ' The record keeps the table flat as 32 values taken in pairs: element 2*Index
                ' goes to column 0 and element 2*Index+1 to column 1, so Index 5 takes elements 10
                ' and 11. The target is a shared buffer that every page load overwrites.
                ModBusRam.SndUsr_Define(Index, 0) = CnfgSnd23Prm.Snd2Table(2 * Index)
                ModBusRam.SndUsr_Define(Index, 1) = CnfgSnd23Prm.Snd2Table(2 * Index + 1)
            Next

            For Index = 0 To 15
                ' This loop must follow the one above because it reads the buffer just filled. It
                ' stores the sixteen pairs in slot 2 of SndTable, where they stay after the buffer
                ' is reused for another sender.
                SndTable(2, Index, 0) = ModBusRam.SndUsr_Define(Index, 0)
                SndTable(2, Index, 1) = ModBusRam.SndUsr_Define(Index, 1)
            Next

            ' Determine measured value for current sensor
            SetMaxValSndCntrl(2)
            ' Passes 16, matching the sixteen pairs just copied, together with sender index 2 and
            ' the type index set above. The returned name is then selected in the input-type combo
            ' box.
            sndName = CompareSender(listOfSenderValuesDict, 16, SndTable, 2, CmbBx_SndTyp_Snd3.SelectedIndex, allSenderTypeDict, allSenderDict)

            CmbBx_InpTyp_Snd3.SelectedItem = sndName

            ' Now do names and limits
            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)
            ' The low and high alarm texts load the same way as the name, with ChrToStr turning
            ' each stored character field into a string.
            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)
            ' Each enable box is checked only when its flag is exactly 1, and any other value
            ' unchecks it. Setting Checked raises CheckedChanged whenever the state changes, so
            ' any handler attached to these boxes runs during the load.
            If (sndTypAlrmPars.LoAlrm = 1) Then
                ChckBx_LowAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd3.Checked = False
            End If
            If (sndTypAlrmPars.LoWarn = 1) Then
                ChckBx_LowWarnEnb_Snd3.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd3.Checked = False
            End If
            If (sndTypAlrmPars.HiAlrm = 1) Then
                ChckBx_HighAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd3.Checked = False
            End If
            If (sndTypAlrmPars.HiWarn = 1) Then
                ChckBx_HighWarnEnb_Snd3.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd3.Checked = False
            End If

            ' Limits are read only for boxes that were just checked. A disabled limit leaves its
            ' track bar and numeric box showing whatever the page held before.
            Dim SndAlrmVal As Decimal = 0.0
            Dim alrmSetpt As Int16 = 0

            If ChckBx_LowAlrmEnb_Snd3.Checked Then
                alrmSetpt = CnfgSnd23Prm.Snd2LowAlrmLim
                ' The clamp comes first because TrackBar.Value throws ArgumentOutOfRangeException
                ' for a value outside Minimum to Maximum. With a Maximum of 200, a stored 253
                ' shows as 200, and the controls show the clamped value rather than the stored
                ' one.
                If alrmSetpt > TrckBr_LowAlrm_Snd3.Maximum Then
                    alrmSetpt = TrckBr_LowAlrm_Snd3.Maximum
                End If
                If alrmSetpt < TrckBr_LowAlrm_Snd3.Minimum Then
                    alrmSetpt = TrckBr_LowAlrm_Snd3.Minimum
                End If
                TrckBr_LowAlrm_Snd3.Value = alrmSetpt
                SndAlrmVal = CDec(alrmSetpt)
                ' The setpoint is held in tenths. The track bar takes the raw count and the
                ' numeric box takes the Decimal quotient, so 253 shows exactly as 25.3. The
                ' numeric box's own range must cover the track bar range divided by ten, or this
                ' assignment throws and the catch ends the load.
                NumUpDwn_LowAlrm_Snd3.Value = SndAlrmVal / 10
            End If
            If ChckBx_LowWarnEnb_Snd3.Checked Then
                ' The low warning, high alarm and high warning limits repeat the same
                ' clamp-then-scale steps, each against the range of its own track bar.
                alrmSetpt = CnfgSnd23Prm.Snd2LowWarnLim
                If alrmSetpt > TrckBr_LowWarn_Snd3.Maximum Then
                    alrmSetpt = TrckBr_LowWarn_Snd3.Maximum
                End If
                If alrmSetpt < TrckBr_LowWarn_Snd3.Minimum Then
                    alrmSetpt = TrckBr_LowWarn_Snd3.Minimum
                End If
                TrckBr_LowWarn_Snd3.Value = alrmSetpt
                SndAlrmVal = CDec(alrmSetpt)
                NumUpDwn_LowWarn_Snd3.Value = SndAlrmVal / 10
            End If
            If ChckBx_HighAlrmEnb_Snd3.Checked Then
                alrmSetpt = CnfgSnd23Prm.Snd2HighAlrmLim
                If alrmSetpt > TrckBr_HighAlrm_Snd3.Maximum Then
                    alrmSetpt = TrckBr_HighAlrm_Snd3.Maximum
                End If
                If alrmSetpt < TrckBr_HighAlrm_Snd3.Minimum Then
                    alrmSetpt = TrckBr_HighAlrm_Snd3.Minimum
                End If
                TrckBr_HighAlrm_Snd3.Value = alrmSetpt
                SndAlrmVal = CDec(alrmSetpt)
                NumUpDwn_HighAlrm_Snd3.Value = SndAlrmVal / 10
            End If
            If ChckBx_HighWarnEnb_Snd3.Checked Then
                alrmSetpt = CnfgSnd23Prm.Snd2HighWarnLim
                If alrmSetpt > TrckBr_HighWarn_Snd3.Maximum Then
                    alrmSetpt = TrckBr_HighWarn_Snd3.Maximum
                End If
                If alrmSetpt < TrckBr_HighWarn_Snd3.Minimum Then
                    alrmSetpt = TrckBr_HighWarn_Snd3.Minimum
                End If
                TrckBr_HighWarn_Snd3.Value = alrmSetpt
                SndAlrmVal = CDec(alrmSetpt)
                NumUpDwn_HighWarn_Snd3.Value = SndAlrmVal / 10
            End If
        Catch ex As Exception
            ' With the flag True, any exception is shown in a message. The controls
            ' already set keep their new values and the rest keep their old ones.
            Dim DbgBTestState As Boolean = True
            If (DbgBTestState) Then
                MsgBox("SetPageSnd3Config() : ---> " & ex.Message, vbInformation + vbOKOnly, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as the sender three page, one sender along. The type word, table,
    ''' texts and limits come from the Snd3 fields of CnfgSnd23Prm, and the table goes to slot 3 of
    ''' SndTable.
    ''' </summary>
    Private Sub SetPageSnd4Config()
        Try
            Dim SndTypPar As UInt16
            Dim Index As Integer
            Dim sndName As String
            Dim sndTypAlrmPars As SndTypDataPars

            ' This record also supplied the sender three page through its Snd2 fields; only the
            ' Snd3 fields are read here.
            SndTypPar = CnfgSnd23Prm.Snd3TypParam

            sndTypAlrmPars = ParseSndData(SndTypPar)
            SetCmbBxIndex(CmbBx_SndTyp_Snd4, sndTypAlrmPars.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd4, sndTypAlrmPars.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd4, sndTypAlrmPars.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd4, sndTypAlrmPars.AlarmOpn)

            For Index = 0 To 15
                ' Overwrites whatever an earlier page load left in the buffer with this sender's
                ' pairs, taken from elements 2*Index and 2*Index+1.
                ModBusRam.SndUsr_Define(Index, 0) = CnfgSnd23Prm.Snd3Table(2 * Index)
                ModBusRam.SndUsr_Define(Index, 1) = CnfgSnd23Prm.Snd3Table(2 * Index + 1)
            Next

            For Index = 0 To 15
                ' Slot 3 of SndTable. SetMaxValSndCntrl and CompareSender below receive the same
                ' index 3, so all three must change together if the mapping moves.
                SndTable(3, Index, 0) = ModBusRam.SndUsr_Define(Index, 0)
                SndTable(3, Index, 1) = ModBusRam.SndUsr_Define(Index, 1)
            Next

            ' Determine measured value for current sensor
            SetMaxValSndCntrl(3)
            sndName = CompareSender(listOfSenderValuesDict, 16, SndTable, 3, CmbBx_SndTyp_Snd4.SelectedIndex, allSenderTypeDict, allSenderDict)

            CmbBx_InpTyp_Snd4.SelectedItem = sndName

            ' Now do names and limits
            MskdTxtBx_SndName_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3NameStr)
            MskdTxtBx_LowAlrm_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3HighAlrmStr)
            If (sndTypAlrmPars.LoAlrm = 1) Then
                ChckBx_LowAlrmEnb_Snd4.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd4.Checked = False
            End If
            If (sndTypAlrmPars.LoWarn = 1) Then
                ChckBx_LowWarnEnb_Snd4.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd4.Checked = False
            End If
            If (sndTypAlrmPars.HiAlrm = 1) Then
                ChckBx_HighAlrmEnb_Snd4.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd4.Checked = False
            End If
            If (sndTypAlrmPars.HiWarn = 1) Then
                ChckBx_HighWarnEnb_Snd4.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd4.Checked = False
            End If

            Dim SndAlrmVal As Decimal = 0.0
            Dim alrmSetpt As Int16 = 0

            ' Worked case below the range: a stored -5 against a Minimum of 0 becomes 0, and the
            ' numeric box then shows 0.
            If ChckBx_LowAlrmEnb_Snd4.Checked Then
                alrmSetpt = CnfgSnd23Prm.Snd3LowAlrmLim
                If alrmSetpt > TrckBr_LowAlrm_Snd4.Maximum Then
                    alrmSetpt = TrckBr_LowAlrm_Snd4.Maximum
                End If
                If alrmSetpt < TrckBr_LowAlrm_Snd4.Minimum Then
                    alrmSetpt = TrckBr_LowAlrm_Snd4.Minimum
                End If
                TrckBr_LowAlrm_Snd4.Value = alrmSetpt
                SndAlrmVal = CDec(alrmSetpt)
                NumUpDwn_LowAlrm_Snd4.Value = SndAlrmVal / 10
            End If
            If ChckBx_LowWarnEnb_Snd4.Checked Then
                alrmSetpt = CnfgSnd23Prm.Snd3LowWarnLim
                If alrmSetpt > TrckBr_LowWarn_Snd4.Maximum Then
                    alrmSetpt = TrckBr_LowWarn_Snd4.Maximum
                End If
                If alrmSetpt < TrckBr_LowWarn_Snd4.Minimum Then
                    alrmSetpt = TrckBr_LowWarn_Snd4.Minimum
                End If
                TrckBr_LowWarn_Snd4.Value = alrmSetpt
                SndAlrmVal = CDec(alrmSetpt)
                NumUpDwn_LowWarn_Snd4.Value = SndAlrmVal / 10
            End If
            If ChckBx_HighAlrmEnb_Snd4.Checked Then
                alrmSetpt = CnfgSnd23Prm.Snd3HighAlrmLim
                If alrmSetpt > TrckBr_HighAlrm_Snd4.Maximum Then
                    alrmSetpt = TrckBr_HighAlrm_Snd4.Maximum
                End If
                If alrmSetpt < TrckBr_HighAlrm_Snd4.Minimum Then
                    alrmSetpt = TrckBr_HighAlrm_Snd4.Minimum
                End If
                TrckBr_HighAlrm_Snd4.Value = alrmSetpt
                SndAlrmVal = CDec(alrmSetpt)
                NumUpDwn_HighAlrm_Snd4.Value = SndAlrmVal / 10
            End If
            If ChckBx_HighWarnEnb_Snd4.Checked Then
                alrmSetpt = CnfgSnd23Prm.Snd3HighWarnLim
                If alrmSetpt > TrckBr_HighWarn_Snd4.Maximum Then
                    alrmSetpt = TrckBr_HighWarn_Snd4.Maximum
                End If
                If alrmSetpt < TrckBr_HighWarn_Snd4.Minimum Then
                    alrmSetpt = TrckBr_HighWarn_Snd4.Minimum
                End If
                TrckBr_HighWarn_Snd4.Value = alrmSetpt
                SndAlrmVal = CDec(alrmSetpt)
                NumUpDwn_HighWarn_Snd4.Value = SndAlrmVal / 10
            End If
        Catch ex As Exception
            Dim DbgBTestState As Boolean = True
            If (DbgBTestState) Then
                ' The message names this method, which tells it apart from the other page loaders
                ' that share the same catch form.
                MsgBox("SetPageSnd4Config() : ---> " & ex.Message, vbInformation + vbOKOnly, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the sender five page from the Snd4 fields of CnfgSnd45Prm into slot 4 of SndTable, but
    ''' only when DeviceType is 1. For any other value the method does nothing, so the page
    ''' controls, slot 4 and the shared buffer keep their earlier contents.
    ''' </summary>
    Private Sub SetPageSnd5Config()
        Try
            If (DeviceType = 1) Then
                Dim SndTypPar As UInt16
                Dim Index As Integer
                Dim sndName As String
                Dim sndTypAlrmPars As SndTypDataPars

                ' The second record, CnfgSnd45Prm, is used from here on. Its Snd4 and Snd5 fields
                ' serve pages five and six.
                SndTypPar = CnfgSnd45Prm.Snd4TypParam

                sndTypAlrmPars = ParseSndData(SndTypPar)
                SetCmbBxIndex(CmbBx_SndTyp_Snd5, sndTypAlrmPars.SndTyp)
                SetCmbBxIndex(CmbBx_AlrmTyp_Snd5, sndTypAlrmPars.AlarmLvl)
                SetCmbBxIndex(CmbBx_AlrmHndl_Snd5, sndTypAlrmPars.AlarmHnd)
                SetCmbBxIndex(CmbBx_OpnAlrm_Snd5, sndTypAlrmPars.AlarmOpn)

                For Index = 0 To 15
                    ' The flat-to-pair layout is the same as before: Index 15, the last row, takes
                    ' elements 30 and 31, so the record's table must hold at least 32 values.
                    ModBusRam.SndUsr_Define(Index, 0) = CnfgSnd45Prm.Snd4Table(2 * Index)
                    ModBusRam.SndUsr_Define(Index, 1) = CnfgSnd45Prm.Snd4Table(2 * Index + 1)
                Next

                For Index = 0 To 15
                    SndTable(4, Index, 0) = ModBusRam.SndUsr_Define(Index, 0)
                    SndTable(4, Index, 1) = ModBusRam.SndUsr_Define(Index, 1)
                Next

                ' Determine measured value for current sensor
                SetMaxValSndCntrl(4)
                ' The type index comes from the Snd5 combo box, set a few lines above from the
                ' parsed word, so that earlier step has to stay ahead of this call.
                sndName = CompareSender(listOfSenderValuesDict, 16, SndTable, 4, CmbBx_SndTyp_Snd5.SelectedIndex, allSenderTypeDict, allSenderDict)

                CmbBx_InpTyp_Snd5.SelectedItem = sndName

                ' Now do names and limits
                MskdTxtBx_SndName_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4NameStr)
                MskdTxtBx_LowAlrm_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4LowAlrmStr)
                MskdTxtBx_HighAlrm_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4HighAlrmStr)
                If (sndTypAlrmPars.LoAlrm = 1) Then
                    ChckBx_LowAlrmEnb_Snd5.Checked = True
                Else
                    ChckBx_LowAlrmEnb_Snd5.Checked = False
                End If
                If (sndTypAlrmPars.LoWarn = 1) Then
                    ChckBx_LowWarnEnb_Snd5.Checked = True
                Else
                    ChckBx_LowWarnEnb_Snd5.Checked = False
                End If
                If (sndTypAlrmPars.HiAlrm = 1) Then
                    ChckBx_HighAlrmEnb_Snd5.Checked = True
                Else
                    ChckBx_HighAlrmEnb_Snd5.Checked = False
                End If
                If (sndTypAlrmPars.HiWarn = 1) Then
                    ChckBx_HighWarnEnb_Snd5.Checked = True
                Else
                    ChckBx_HighWarnEnb_Snd5.Checked = False
                End If

                Dim SndAlrmVal As Decimal = 0.0
                Dim alrmSetpt As Int16 = 0

                ' A low alarm loads only when its own flag was 1. Each of the four limits is
                ' independent of the other three flags.
                If ChckBx_LowAlrmEnb_Snd5.Checked Then
                    alrmSetpt = CnfgSnd45Prm.Snd4LowAlrmLim
                    If alrmSetpt > TrckBr_LowAlrm_Snd5.Maximum Then
                        alrmSetpt = TrckBr_LowAlrm_Snd5.Maximum
                    End If
                    If alrmSetpt < TrckBr_LowAlrm_Snd5.Minimum Then
                        alrmSetpt = TrckBr_LowAlrm_Snd5.Minimum
                    End If
                    TrckBr_LowAlrm_Snd5.Value = alrmSetpt
                    SndAlrmVal = CDec(alrmSetpt)
                    NumUpDwn_LowAlrm_Snd5.Value = SndAlrmVal / 10
                End If
                If ChckBx_LowWarnEnb_Snd5.Checked Then
                    alrmSetpt = CnfgSnd45Prm.Snd4LowWarnLim
                    If alrmSetpt > TrckBr_LowWarn_Snd5.Maximum Then
                        alrmSetpt = TrckBr_LowWarn_Snd5.Maximum
                    End If
                    If alrmSetpt < TrckBr_LowWarn_Snd5.Minimum Then
                        alrmSetpt = TrckBr_LowWarn_Snd5.Minimum
                    End If
                    TrckBr_LowWarn_Snd5.Value = alrmSetpt
                    SndAlrmVal = CDec(alrmSetpt)
                    NumUpDwn_LowWarn_Snd5.Value = SndAlrmVal / 10
                End If
                If ChckBx_HighAlrmEnb_Snd5.Checked Then
                    alrmSetpt = CnfgSnd45Prm.Snd4HighAlrmLim
                    If alrmSetpt > TrckBr_HighAlrm_Snd5.Maximum Then
                        alrmSetpt = TrckBr_HighAlrm_Snd5.Maximum
                    End If
                    If alrmSetpt < TrckBr_HighAlrm_Snd5.Minimum Then
                        alrmSetpt = TrckBr_HighAlrm_Snd5.Minimum
                    End If
                    TrckBr_HighAlrm_Snd5.Value = alrmSetpt
                    SndAlrmVal = CDec(alrmSetpt)
                    NumUpDwn_HighAlrm_Snd5.Value = SndAlrmVal / 10
                End If
                ' The high warning limit is clamped to its own track bar range, which need not
                ' match the range of the high alarm bar.
                If ChckBx_HighWarnEnb_Snd5.Checked Then
                    alrmSetpt = CnfgSnd45Prm.Snd4HighWarnLim
                    If alrmSetpt > TrckBr_HighWarn_Snd5.Maximum Then
                        alrmSetpt = TrckBr_HighWarn_Snd5.Maximum
                    End If
                    If alrmSetpt < TrckBr_HighWarn_Snd5.Minimum Then
                        alrmSetpt = TrckBr_HighWarn_Snd5.Minimum
                    End If
                    TrckBr_HighWarn_Snd5.Value = alrmSetpt
                    SndAlrmVal = CDec(alrmSetpt)
                    NumUpDwn_HighWarn_Snd5.Value = SndAlrmVal / 10
                End If
            End If
        Catch ex As Exception
            Dim DbgBTestState As Boolean = True
            If (DbgBTestState) Then
                ' On any exception the rest of page five's controls keep their old values, and
                ' SndTable slot 4 may already hold the new pairs.
                MsgBox("SetPageSnd5Config() : ---> " & ex.Message, vbInformation + vbOKOnly, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the sender six page from the Snd5 fields of CnfgSnd45Prm into slot 5 of SndTable,
    ''' under the same DeviceType = 1 guard as page five. Slot 5 is the highest SndTable index that
    ''' this file writes.
    ''' </summary>
    Private Sub SetPageSnd6Config()
        Try
            If (DeviceType = 1) Then
                Dim SndTypPar As UInt16
                Dim Index As Integer
                Dim sndName As String
                Dim sndTypAlrmPars As SndTypDataPars

                SndTypPar = CnfgSnd45Prm.Snd5TypParam

                sndTypAlrmPars = ParseSndData(SndTypPar)
                SetCmbBxIndex(CmbBx_SndTyp_Snd6, sndTypAlrmPars.SndTyp)
                SetCmbBxIndex(CmbBx_AlrmTyp_Snd6, sndTypAlrmPars.AlarmLvl)
                SetCmbBxIndex(CmbBx_AlrmHndl_Snd6, sndTypAlrmPars.AlarmHnd)
                SetCmbBxIndex(CmbBx_OpnAlrm_Snd6, sndTypAlrmPars.AlarmOpn)

                For Index = 0 To 15
                    ' The buffer is overwritten again, so if this page loads last it is left
                    ' holding sender six's pairs.
                    ModBusRam.SndUsr_Define(Index, 0) = CnfgSnd45Prm.Snd5Table(2 * Index)
                    ModBusRam.SndUsr_Define(Index, 1) = CnfgSnd45Prm.Snd5Table(2 * Index + 1)
                Next

                For Index = 0 To 15
                    SndTable(5, Index, 0) = ModBusRam.SndUsr_Define(Index, 0)
                    SndTable(5, Index, 1) = ModBusRam.SndUsr_Define(Index, 1)
                Next

                ' Determine measured value for current sensor
                SetMaxValSndCntrl(5)
                ' Index 5 here has to match both the SndTable slot filled above and the
                ' SetMaxValSndCntrl argument.
                sndName = CompareSender(listOfSenderValuesDict, 16, SndTable, 5, CmbBx_SndTyp_Snd6.SelectedIndex, allSenderTypeDict, allSenderDict)

                CmbBx_InpTyp_Snd6.SelectedItem = sndName

                ' Now do names and limits
                MskdTxtBx_SndName_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5NameStr)
                MskdTxtBx_LowAlrm_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5LowAlrmStr)
                MskdTxtBx_HighAlrm_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5HighAlrmStr)
                If (sndTypAlrmPars.LoAlrm = 1) Then
                    ChckBx_LowAlrmEnb_Snd6.Checked = True
                Else
                    ChckBx_LowAlrmEnb_Snd6.Checked = False
                End If
                If (sndTypAlrmPars.LoWarn = 1) Then
                    ChckBx_LowWarnEnb_Snd6.Checked = True
                Else
                    ChckBx_LowWarnEnb_Snd6.Checked = False
                End If
                If (sndTypAlrmPars.HiAlrm = 1) Then
                    ChckBx_HighAlrmEnb_Snd6.Checked = True
                Else
                    ChckBx_HighAlrmEnb_Snd6.Checked = False
                End If
                If (sndTypAlrmPars.HiWarn = 1) Then
                    ChckBx_HighWarnEnb_Snd6.Checked = True
                Else
                    ChckBx_HighWarnEnb_Snd6.Checked = False
                End If

                Dim SndAlrmVal As Decimal = 0.0
                Dim alrmSetpt As Int16 = 0

                If ChckBx_LowAlrmEnb_Snd6.Checked Then
                    alrmSetpt = CnfgSnd45Prm.Snd5LowAlrmLim
                    If alrmSetpt > TrckBr_LowAlrm_Snd6.Maximum Then
                        alrmSetpt = TrckBr_LowAlrm_Snd6.Maximum
                    End If
                    If alrmSetpt < TrckBr_LowAlrm_Snd6.Minimum Then
                        alrmSetpt = TrckBr_LowAlrm_Snd6.Minimum
                    End If
                    ' Worked case within range: a stored low alarm of 120 sets the track bar to
                    ' 120 and the numeric box to 12.
                    TrckBr_LowAlrm_Snd6.Value = alrmSetpt
                    SndAlrmVal = CDec(alrmSetpt)
                    NumUpDwn_LowAlrm_Snd6.Value = SndAlrmVal / 10
                End If
                If ChckBx_LowWarnEnb_Snd6.Checked Then
                    alrmSetpt = CnfgSnd45Prm.Snd5LowWarnLim
                    If alrmSetpt > TrckBr_LowWarn_Snd6.Maximum Then
                        alrmSetpt = TrckBr_LowWarn_Snd6.Maximum
                    End If
                    If alrmSetpt < TrckBr_LowWarn_Snd6.Minimum Then
                        alrmSetpt = TrckBr_LowWarn_Snd6.Minimum
                    End If
                    TrckBr_LowWarn_Snd6.Value = alrmSetpt
                    SndAlrmVal = CDec(alrmSetpt)
                    NumUpDwn_LowWarn_Snd6.Value = SndAlrmVal / 10
                End If
                If ChckBx_HighAlrmEnb_Snd6.Checked Then
                    alrmSetpt = CnfgSnd45Prm.Snd5HighAlrmLim
                    If alrmSetpt > TrckBr_HighAlrm_Snd6.Maximum Then
                        alrmSetpt = TrckBr_HighAlrm_Snd6.Maximum
                    End If
                    If alrmSetpt < TrckBr_HighAlrm_Snd6.Minimum Then
                        alrmSetpt = TrckBr_HighAlrm_Snd6.Minimum
                    End If
                    TrckBr_HighAlrm_Snd6.Value = alrmSetpt
                    SndAlrmVal = CDec(alrmSetpt)
                    NumUpDwn_HighAlrm_Snd6.Value = SndAlrmVal / 10
                End If
                ' The high warning is the last of the four limits, so an exception here leaves the
                ' three limits before it already shown.
                If ChckBx_HighWarnEnb_Snd6.Checked Then
                    alrmSetpt = CnfgSnd45Prm.Snd5HighWarnLim
                    If alrmSetpt > TrckBr_HighWarn_Snd6.Maximum Then
                        alrmSetpt = TrckBr_HighWarn_Snd6.Maximum
                    End If
                    If alrmSetpt < TrckBr_HighWarn_Snd6.Minimum Then
                        alrmSetpt = TrckBr_HighWarn_Snd6.Minimum
                    End If
                    TrckBr_HighWarn_Snd6.Value = alrmSetpt
                    SndAlrmVal = CDec(alrmSetpt)
                    NumUpDwn_HighWarn_Snd6.Value = SndAlrmVal / 10
                End If
            End If
        Catch ex As Exception
            Dim DbgBTestState As Boolean = True
            If (DbgBTestState) Then
                ' As on the other pages, the message carries only the method name and the
                ' exception text, so it does not show which control failed.
                MsgBox("SetPageSnd6Config() : ---> " & ex.Message, vbInformation + vbOKOnly, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

End Class
End Namespace
