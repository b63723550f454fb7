' Loads the stored settings for senders 3 to 6 into their tab pages on the form, one method per
' page. Each method parses the sender's packed type parameter into the combo boxes and copies its
' 32-entry curve table into the shared ModBusRam.SndUsr_Define grid and then into slot 2 to 5 of
' SndTable. It then picks the input type from that table and fills the name and alarm text.
' Finally it sets the alarm and warning checkboxes and the limit controls. Senders 3 and 4 read
' the Snd2/Snd3 fields of CnfgSnd23Prm, while senders 5 and 6 read the Snd4/Snd5 fields of
' CnfgSnd45Prm and load only when DeviceType is 1.
Imports System.AppDomain
Imports System.IO.Ports
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic.Constants
Imports Microsoft.VisualBasic.Strings
Imports System.Resources
Imports System.Deployment.Application
Imports System.Runtime.Serialization.Formatters.Binary
Imports D9001D.ModBusRam

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

#Region "Param. Sender"

    ''' <summary>
    ''' Fills every control on the sender 3 page from CnfgSnd23Prm. The steps run in a fixed order:
    ''' combo boxes, table copy, range setup, input type lookup, text, checkboxes, then limits. Any
    ''' exception ends the method at that point, and the controls already set keep their new values.
    ''' </summary>
    Private Sub SetPageSnd3Config()
        Try
            ' The page numbering starts at 1 while the parameter fields and SndTable slots start
            ' at 0, so page 3 reads the Snd2 fields and uses slot 2.
            Dim Pars = CnfgSnd23Prm.Snd2TypParam
            Dim ParsSndCfg = ParseSndData(Pars)
            ' The sender type combo is set first because CompareSender below reads its
            ' SelectedIndex.
            SetCmbBxIndex(CmbBx_SndTyp_Snd3, ParsSndCfg.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, ParsSndCfg.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, ParsSndCfg.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, ParsSndCfg.AlarmOpn)

            ' Snd2Table holds 16 pairs laid out flat, so row i takes elements 2*i and 2*i+1. For
            ' example, row 5 gets elements 10 and 11 in columns 0 and 1.
            For i = 0 To 15
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd23Prm.Snd2Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd23Prm.Snd2Table(2 * i + 1)
            Next i

            ' The rows are copied from the shared SndUsr_Define grid into slot 2 of SndTable, so
            ' the grid only carries the values between the two loops.
            For i = 0 To 15
                SndTable(2, i, 0) = SndUsr_Define(i, 0)
                SndTable(2, i, 1) = SndUsr_Define(i, 1)
            Next i
            ' Slot 2 of SndTable is complete before this call, and the clamps further down read
            ' the track bar limits only after it.
            SetMaxValSndCntrl(2)
            ' The input type is looked up from the 16 table rows of slot 2 together with the
            ' selected sender type. The result is then selected in the input type combo.
            Dim inpT = CompareSender(listOfSenderValuesDict, 16, SndTable, 2, CmbBx_SndTyp_Snd3.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd3.SelectedItem = inpT

            ' The name and alarm texts are stored as character data and turned into strings by
            ' ChrToStr before they are shown.
            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)
            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)

            ' Each enable flag checks its box only when it equals 1. Any other value leaves the
            ' box unchecked.
            If (ParsSndCfg.LoAlrm = 1) Then
                ChckBx_LowAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd3.Checked = False
            End If
            If (ParsSndCfg.LoWarn = 1) Then
                ChckBx_LowWarnEnb_Snd3.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd3.Checked = False
            End If
            If (ParsSndCfg.HiAlrm = 1) Then
                ChckBx_HighAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd3.Checked = False
            End If
            If (ParsSndCfg.HiWarn = 1) Then
                ChckBx_HighWarnEnb_Snd3.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd3.Checked = False
            End If

            ' ds and dc are reused by all four limit blocks, and each block reassigns them before
            ' use.
            Dim dc As Decimal = 0
            Dim ds As Short = 0
            ' The stored limit is clamped into the track bar range before it is assigned, and the
            ' numeric box shows a tenth of it. For example, 255 gives a track bar value of 255 and
            ' shows 25.5. With a maximum of 1000, a stored 1234 becomes 1000 and shows 100.0. When
            ' the box is unchecked, both controls keep their previous values.
            If (ChckBx_LowAlrmEnb_Snd3.Checked) Then
                ds = CnfgSnd23Prm.Snd2LowAlrmLim
                If (ds > TrckBr_LowAlrm_Snd3.Maximum) Then
                    ds = TrckBr_LowAlrm_Snd3.Maximum
                End If
                If (ds < TrckBr_LowAlrm_Snd3.Minimum) Then
                    ds = TrckBr_LowAlrm_Snd3.Minimum
                End If
                TrckBr_LowAlrm_Snd3.Value = ds
                dc = CType(ds, Decimal)
                NumUpDwn_LowAlrm_Snd3.Value = (dc / 10)
            End If
            ' The low warning limit follows the same clamp and divide-by-10 steps against its own
            ' track bar.
            If (ChckBx_LowWarnEnb_Snd3.Checked) Then
                ds = CnfgSnd23Prm.Snd2LowWarnLim
                If (ds > TrckBr_LowWarn_Snd3.Maximum) Then
                    ds = TrckBr_LowWarn_Snd3.Maximum
                End If
                If (ds < TrckBr_LowWarn_Snd3.Minimum) Then
                    ds = TrckBr_LowWarn_Snd3.Minimum
                End If
                TrckBr_LowWarn_Snd3.Value = ds
                dc = CType(ds, Decimal)
                NumUpDwn_LowWarn_Snd3.Value = (dc / 10)
            End If
            ' The high alarm limit uses the same clamp and scaling, checked against the high alarm
            ' track bar's own range.
            If (ChckBx_HighAlrmEnb_Snd3.Checked) Then
                ds = CnfgSnd23Prm.Snd2HighAlrmLim
                If (ds > TrckBr_HighAlrm_Snd3.Maximum) Then
                    ds = TrckBr_HighAlrm_Snd3.Maximum
                End If
                If (ds < TrckBr_HighAlrm_Snd3.Minimum) Then
                    ds = TrckBr_HighAlrm_Snd3.Minimum
                End If
                TrckBr_HighAlrm_Snd3.Value = ds
                dc = CType(ds, Decimal)
                NumUpDwn_HighAlrm_Snd3.Value = (dc / 10)
            End If
            If (ChckBx_HighWarnEnb_Snd3.Checked) Then
                ds = CnfgSnd23Prm.Snd2HighWarnLim
                If (ds > TrckBr_HighWarn_Snd3.Maximum) Then
                    ds = TrckBr_HighWarn_Snd3.Maximum
                End If
                If (ds < TrckBr_HighWarn_Snd3.Minimum) Then
                    ds = TrckBr_HighWarn_Snd3.Minimum
                End If
                TrckBr_HighWarn_Snd3.Value = ds
                dc = CType(ds, Decimal)
                NumUpDwn_HighWarn_Snd3.Value = (dc / 10)
            End If
        Catch ex As Exception
            ' The error text is prefixed with the method name. A message box appears only when
            ' MBVariable.ShowErrMsg is False, and otherwise the exception is dropped silently.
            If (MBVariable.ShowErrMsg = False) Then
                MsgBox("SetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills the sender 4 page with the same steps as sender 3, reading the Snd3 fields of
    ''' CnfgSnd23Prm and using slot 3 of SndTable.
    ''' </summary>
    Private Sub SetPageSnd4Config()
        Try
            ' Page 4 maps to the zero-based index 3, so it reads Snd3TypParam and later the Snd3
            ' table, name and limits.
            Dim Pars = CnfgSnd23Prm.Snd3TypParam
            Dim ParsSndCfg = ParseSndData(Pars)
            SetCmbBxIndex(CmbBx_SndTyp_Snd4, ParsSndCfg.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd4, ParsSndCfg.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd4, ParsSndCfg.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd4, ParsSndCfg.AlarmOpn)

            ' SndUsr_Define is the same shared grid the other pages fill. After this loop it holds
            ' sender 4's table until another page loads.
            For i = 0 To 15
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd23Prm.Snd3Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd23Prm.Snd3Table(2 * i + 1)
            Next i

            ' Slot 3 of SndTable receives the 16 rows, so each page writes only its own slot.
            For i = 0 To 15
                SndTable(3, i, 0) = SndUsr_Define(i, 0)
                SndTable(3, i, 1) = SndUsr_Define(i, 1)
            Next i
            ' Slot 3 is passed here and to CompareSender so both work on the rows just copied.
            SetMaxValSndCntrl(3)
            Dim inpT = CompareSender(listOfSenderValuesDict, 16, SndTable, 3, CmbBx_SndTyp_Snd4.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd4.SelectedItem = inpT

            MskdTxtBx_SndName_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3NameStr)
            MskdTxtBx_LowAlrm_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3HighAlrmStr)

            ' As on the other pages, a flag value of exactly 1 is the only value that checks a
            ' box.
            If (ParsSndCfg.LoAlrm = 1) Then
                ChckBx_LowAlrmEnb_Snd4.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd4.Checked = False
            End If
            If (ParsSndCfg.LoWarn = 1) Then
                ChckBx_LowWarnEnb_Snd4.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd4.Checked = False
            End If
            If (ParsSndCfg.HiAlrm = 1) Then
                ChckBx_HighAlrmEnb_Snd4.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd4.Checked = False
            End If
            If (ParsSndCfg.HiWarn = 1) Then
                ChckBx_HighWarnEnb_Snd4.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd4.Checked = False
            End If

            Dim dc As Decimal = 0
            Dim ds As Short = 0
            ' An unchecked low alarm box skips this block, so its track bar and numeric box are
            ' not reset.
            If (ChckBx_LowAlrmEnb_Snd4.Checked) Then
                ds = CnfgSnd23Prm.Snd3LowAlrmLim
                If (ds > TrckBr_LowAlrm_Snd4.Maximum) Then
                    ds = TrckBr_LowAlrm_Snd4.Maximum
                End If
                If (ds < TrckBr_LowAlrm_Snd4.Minimum) Then
                    ds = TrckBr_LowAlrm_Snd4.Minimum
                End If
                TrckBr_LowAlrm_Snd4.Value = ds
                dc = CType(ds, Decimal)
                NumUpDwn_LowAlrm_Snd4.Value = (dc / 10)
            End If
            If (ChckBx_LowWarnEnb_Snd4.Checked) Then
                ds = CnfgSnd23Prm.Snd3LowWarnLim
                If (ds > TrckBr_LowWarn_Snd4.Maximum) Then
                    ds = TrckBr_LowWarn_Snd4.Maximum
                End If
                If (ds < TrckBr_LowWarn_Snd4.Minimum) Then
                    ds = TrckBr_LowWarn_Snd4.Minimum
                End If
                TrckBr_LowWarn_Snd4.Value = ds
                dc = CType(ds, Decimal)
                NumUpDwn_LowWarn_Snd4.Value = (dc / 10)
            End If
            If (ChckBx_HighAlrmEnb_Snd4.Checked) Then
                ds = CnfgSnd23Prm.Snd3HighAlrmLim
                If (ds > TrckBr_HighAlrm_Snd4.Maximum) Then
                    ds = TrckBr_HighAlrm_Snd4.Maximum
                End If
                If (ds < TrckBr_HighAlrm_Snd4.Minimum) Then
                    ds = TrckBr_HighAlrm_Snd4.Minimum
                End If
                TrckBr_HighAlrm_Snd4.Value = ds
                dc = CType(ds, Decimal)
                NumUpDwn_HighAlrm_Snd4.Value = (dc / 10)
            End If
            If (ChckBx_HighWarnEnb_Snd4.Checked) Then
                ds = CnfgSnd23Prm.Snd3HighWarnLim
                If (ds > TrckBr_HighWarn_Snd4.Maximum) Then
                    ds = TrckBr_HighWarn_Snd4.Maximum
                End If
                If (ds < TrckBr_HighWarn_Snd4.Minimum) Then
                    ds = TrckBr_HighWarn_Snd4.Minimum
                End If
                TrckBr_HighWarn_Snd4.Value = ds
                dc = CType(ds, Decimal)
                NumUpDwn_HighWarn_Snd4.Value = (dc / 10)
            End If
        Catch ex As Exception
            ' Errors are reported under this method's name with the same ShowErrMsg test.
            If (MBVariable.ShowErrMsg = False) Then
                MsgBox("SetPageSnd4Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills the sender 5 page from CnfgSnd45Prm using slot 4 of SndTable. It does this only on
    ''' device type 1.
    ''' </summary>
    Private Sub SetPageSnd5Config()
        Try
            ' For any DeviceType other than 1, nothing on the page is changed and no error is
            ' raised.
            If (DeviceType = 1) Then
                ' Senders 5 and 6 come from a separate parameter block, CnfgSnd45Prm, whose fields
                ' are named Snd4 and Snd5.
                Dim Pars = CnfgSnd45Prm.Snd4TypParam
                Dim ParsSndCfg = ParseSndData(Pars)
                SetCmbBxIndex(CmbBx_SndTyp_Snd5, ParsSndCfg.SndTyp)
                SetCmbBxIndex(CmbBx_AlrmTyp_Snd5, ParsSndCfg.AlarmLvl)
                SetCmbBxIndex(CmbBx_AlrmHndl_Snd5, ParsSndCfg.AlarmHnd)
                SetCmbBxIndex(CmbBx_OpnAlrm_Snd5, ParsSndCfg.AlarmOpn)

                ' Row i takes Snd4Table elements 2*i and 2*i+1. For example, row 15 takes elements
                ' 30 and 31, the last pair.
                For i = 0 To 15
                    ModBusRam.SndUsr_Define(i, 0) = CnfgSnd45Prm.Snd4Table(2 * i)
                    ModBusRam.SndUsr_Define(i, 1) = CnfgSnd45Prm.Snd4Table(2 * i + 1)
                Next i

                For i = 0 To 15
                    SndTable(4, i, 0) = SndUsr_Define(i, 0)
                    SndTable(4, i, 1) = SndUsr_Define(i, 1)
                Next i
                ' Slot 4 must be filled before this call and before CompareSender, and the loop
                ' above makes sure of that.
                SetMaxValSndCntrl(4)
                ' The input type comes from the 16 rows of slot 4 and from the sender type index
                ' that was set at the top of this block.
                Dim inpT = CompareSender(listOfSenderValuesDict, 16, SndTable, 4, CmbBx_SndTyp_Snd5.SelectedIndex, allSenderTypeDict, allSenderDict)
                CmbBx_InpTyp_Snd5.SelectedItem = inpT

                MskdTxtBx_SndName_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4NameStr)
                MskdTxtBx_LowAlrm_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4LowAlrmStr)
                MskdTxtBx_HighAlrm_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4HighAlrmStr)

                ' Each checkbox gets its state here, before the limit blocks below read it.
                If (ParsSndCfg.LoAlrm = 1) Then
                    ChckBx_LowAlrmEnb_Snd5.Checked = True
                Else
                    ChckBx_LowAlrmEnb_Snd5.Checked = False
                End If
                If (ParsSndCfg.LoWarn = 1) Then
                    ChckBx_LowWarnEnb_Snd5.Checked = True
                Else
                    ChckBx_LowWarnEnb_Snd5.Checked = False
                End If
                If (ParsSndCfg.HiAlrm = 1) Then
                    ChckBx_HighAlrmEnb_Snd5.Checked = True
                Else
                    ChckBx_HighAlrmEnb_Snd5.Checked = False
                End If
                If (ParsSndCfg.HiWarn = 1) Then
                    ChckBx_HighWarnEnb_Snd5.Checked = True
                Else
                    ChckBx_HighWarnEnb_Snd5.Checked = False
                End If

                Dim dc As Decimal = 0
                Dim ds As Short = 0
                ' Example: a stored low alarm limit of -50 inside the track bar range stays -50
                ' and shows -5.0. A value below the minimum is raised to the minimum before either
                ' control is set.
                If (ChckBx_LowAlrmEnb_Snd5.Checked) Then
                    ds = CnfgSnd45Prm.Snd4LowAlrmLim
                    If (ds > TrckBr_LowAlrm_Snd5.Maximum) Then
                        ds = TrckBr_LowAlrm_Snd5.Maximum
                    End If
                    If (ds < TrckBr_LowAlrm_Snd5.Minimum) Then
                        ds = TrckBr_LowAlrm_Snd5.Minimum
                    End If
                    TrckBr_LowAlrm_Snd5.Value = ds
                    dc = CType(ds, Decimal)
                    NumUpDwn_LowAlrm_Snd5.Value = (dc / 10)
                End If
                If (ChckBx_LowWarnEnb_Snd5.Checked) Then
                    ds = CnfgSnd45Prm.Snd4LowWarnLim
                    If (ds > TrckBr_LowWarn_Snd5.Maximum) Then
                        ds = TrckBr_LowWarn_Snd5.Maximum
                    End If
                    If (ds < TrckBr_LowWarn_Snd5.Minimum) Then
                        ds = TrckBr_LowWarn_Snd5.Minimum
                    End If
                    TrckBr_LowWarn_Snd5.Value = ds
                    dc = CType(ds, Decimal)
                    NumUpDwn_LowWarn_Snd5.Value = (dc / 10)
                End If
                ' The high alarm limit is clamped against its own track bar, which can have a
                ' different range from the low limits.
                If (ChckBx_HighAlrmEnb_Snd5.Checked) Then
                    ds = CnfgSnd45Prm.Snd4HighAlrmLim
                    If (ds > TrckBr_HighAlrm_Snd5.Maximum) Then
                        ds = TrckBr_HighAlrm_Snd5.Maximum
                    End If
                    If (ds < TrckBr_HighAlrm_Snd5.Minimum) Then
                        ds = TrckBr_HighAlrm_Snd5.Minimum
                    End If
                    TrckBr_HighAlrm_Snd5.Value = ds
                    dc = CType(ds, Decimal)
                    NumUpDwn_HighAlrm_Snd5.Value = (dc / 10)
                End If
                If (ChckBx_HighWarnEnb_Snd5.Checked) Then
                    ds = CnfgSnd45Prm.Snd4HighWarnLim
                    If (ds > TrckBr_HighWarn_Snd5.Maximum) Then
                        ds = TrckBr_HighWarn_Snd5.Maximum
                    End If
                    If (ds < TrckBr_HighWarn_Snd5.Minimum) Then
                        ds = TrckBr_HighWarn_Snd5.Minimum
                    End If
                    TrckBr_HighWarn_Snd5.Value = ds
                    dc = CType(ds, Decimal)
                    NumUpDwn_HighWarn_Snd5.Value = (dc / 10)
                End If
            End If
        Catch ex As Exception
            ' Errors are reported under this method's name with the same ShowErrMsg test as the
            ' other pages.
            If (MBVariable.ShowErrMsg = False) Then
                MsgBox("SetPageSnd5Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills the sender 6 page from the Snd5 fields of CnfgSnd45Prm using slot 5 of SndTable, again
    ''' only on device type 1.
    ''' </summary>
    Private Sub SetPageSnd6Config()
        Try
            ' The same DeviceType test as sender 5 leaves the page untouched on other devices.
            If (DeviceType = 1) Then
                Dim Pars = CnfgSnd45Prm.Snd5TypParam
                Dim ParsSndCfg = ParseSndData(Pars)
                SetCmbBxIndex(CmbBx_SndTyp_Snd6, ParsSndCfg.SndTyp)
                SetCmbBxIndex(CmbBx_AlrmTyp_Snd6, ParsSndCfg.AlarmLvl)
                SetCmbBxIndex(CmbBx_AlrmHndl_Snd6, ParsSndCfg.AlarmHnd)
                SetCmbBxIndex(CmbBx_OpnAlrm_Snd6, ParsSndCfg.AlarmOpn)

                For i = 0 To 15
                    ' The shared grid is overwritten again, this time with sender 6's 16 pairs.
                    ModBusRam.SndUsr_Define(i, 0) = CnfgSnd45Prm.Snd5Table(2 * i)
                    ModBusRam.SndUsr_Define(i, 1) = CnfgSnd45Prm.Snd5Table(2 * i + 1)
                Next i

                For i = 0 To 15
                    ' Slot 5 is the last SndTable slot filled by these four methods.
                    SndTable(5, i, 0) = SndUsr_Define(i, 0)
                    SndTable(5, i, 1) = SndUsr_Define(i, 1)
                Next i
                SetMaxValSndCntrl(5)
                ' The lookup uses slot 5 and the sender 6 type combo, which SetCmbBxIndex set
                ' above.
                Dim inpT = CompareSender(listOfSenderValuesDict, 16, SndTable, 5, CmbBx_SndTyp_Snd6.SelectedIndex, allSenderTypeDict, allSenderDict)
                CmbBx_InpTyp_Snd6.SelectedItem = inpT

                MskdTxtBx_SndName_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5NameStr)
                MskdTxtBx_LowAlrm_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5LowAlrmStr)
                MskdTxtBx_HighAlrm_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5HighAlrmStr)

                If (ParsSndCfg.LoAlrm = 1) Then
                    ChckBx_LowAlrmEnb_Snd6.Checked = True
                Else
                    ChckBx_LowAlrmEnb_Snd6.Checked = False
                End If
                If (ParsSndCfg.LoWarn = 1) Then
                    ChckBx_LowWarnEnb_Snd6.Checked = True
                Else
                    ChckBx_LowWarnEnb_Snd6.Checked = False
                End If
                If (ParsSndCfg.HiAlrm = 1) Then
                    ChckBx_HighAlrmEnb_Snd6.Checked = True
                Else
                    ChckBx_HighAlrmEnb_Snd6.Checked = False
                End If
                If (ParsSndCfg.HiWarn = 1) Then
                    ChckBx_HighWarnEnb_Snd6.Checked = True
                Else
                    ChckBx_HighWarnEnb_Snd6.Checked = False
                End If

                Dim dc As Decimal = 0
                Dim ds As Short = 0
                ' For example, a stored limit of 7 shows 0.7. The limit is clamped to the track
                ' bar's minimum and maximum before either control is set.
                If (ChckBx_LowAlrmEnb_Snd6.Checked) Then
                    ds = CnfgSnd45Prm.Snd5LowAlrmLim
                    If (ds > TrckBr_LowAlrm_Snd6.Maximum) Then
                        ds = TrckBr_LowAlrm_Snd6.Maximum
                    End If
                    If (ds < TrckBr_LowAlrm_Snd6.Minimum) Then
                        ds = TrckBr_LowAlrm_Snd6.Minimum
                    End If
                    TrckBr_LowAlrm_Snd6.Value = ds
                    dc = CType(ds, Decimal)
                    NumUpDwn_LowAlrm_Snd6.Value = (dc / 10)
                End If
                If (ChckBx_LowWarnEnb_Snd6.Checked) Then
                    ds = CnfgSnd45Prm.Snd5LowWarnLim
                    If (ds > TrckBr_LowWarn_Snd6.Maximum) Then
                        ds = TrckBr_LowWarn_Snd6.Maximum
                    End If
                    If (ds < TrckBr_LowWarn_Snd6.Minimum) Then
                        ds = TrckBr_LowWarn_Snd6.Minimum
                    End If
                    TrckBr_LowWarn_Snd6.Value = ds
                    dc = CType(ds, Decimal)
                    NumUpDwn_LowWarn_Snd6.Value = (dc / 10)
                End If
                If (ChckBx_HighAlrmEnb_Snd6.Checked) Then
                    ds = CnfgSnd45Prm.Snd5HighAlrmLim
                    If (ds > TrckBr_HighAlrm_Snd6.Maximum) Then
                        ds = TrckBr_HighAlrm_Snd6.Maximum
                    End If
                    If (ds < TrckBr_HighAlrm_Snd6.Minimum) Then
                        ds = TrckBr_HighAlrm_Snd6.Minimum
                    End If
                    TrckBr_HighAlrm_Snd6.Value = ds
                    dc = CType(ds, Decimal)
                    NumUpDwn_HighAlrm_Snd6.Value = (dc / 10)
                End If
                ' The high warning limit is the last value set. An exception in any earlier step
                ' skips it.
                If (ChckBx_HighWarnEnb_Snd6.Checked) Then
                    ds = CnfgSnd45Prm.Snd5HighWarnLim
                    If (ds > TrckBr_HighWarn_Snd6.Maximum) Then
                        ds = TrckBr_HighWarn_Snd6.Maximum
                    End If
                    If (ds < TrckBr_HighWarn_Snd6.Minimum) Then
                        ds = TrckBr_HighWarn_Snd6.Minimum
                    End If
                    TrckBr_HighWarn_Snd6.Value = ds
                    dc = CType(ds, Decimal)
                    NumUpDwn_HighWarn_Snd6.Value = (dc / 10)
                End If
            End If
        Catch ex As Exception
            ' Errors are reported under this method's name with the same ShowErrMsg test.
            If (MBVariable.ShowErrMsg = False) Then
                MsgBox("SetPageSnd6Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region

End Class
End Namespace
