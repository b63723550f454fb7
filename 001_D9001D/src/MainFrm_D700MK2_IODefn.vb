' Copies stored configuration values into the controls of the I/O and Snd configuration tabs of
' the form. The three output methods give each combo box its entry from CnfgIOPrm, with control
' number N reading array index N-1. The two Snd methods decode one packed UInt16 with ParseSndData
' and copy a 16-pair table from CnfgSnd01Prm through ModBusRam.SndUsr_Define into slot 0 or 1 of
' SndTable. They then pick the matching input type with CompareSender and load text, enable flags
' and limit values. ModBusRam.SndUsr_Define is a shared buffer whose rows 0 to 15 each Snd method
' overwrites, so after both run it holds the Snd2 table.
Imports System.Management

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits Form


#Region "SOUS-ROUTINES DEDIEES A LA GESTION DES ENTREES / SORTIES"

    '----------------------------------------------------------------------------------------------------------------------------
    '                                      ONGLET DE CIBLAGE DES SORTIES DIGITALES
    '----------------------------------------------------------------------------------------------------------------------------

    Private Sub SetPageStdOutConfig()
        ' The eight standard outputs use DigOUTParam indices 0 to 7. The extended page continues
        ' from index 8, so the two pages together cover indices 0 to 39 with no gap or overlap.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT01, CnfgIOPrm.DigOUTParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT02, CnfgIOPrm.DigOUTParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT03, CnfgIOPrm.DigOUTParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT04, CnfgIOPrm.DigOUTParam(3))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT05, CnfgIOPrm.DigOUTParam(4))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT06, CnfgIOPrm.DigOUTParam(5))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT07, CnfgIOPrm.DigOUTParam(6))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT08, CnfgIOPrm.DigOUTParam(7))
    End Sub

    ''' <summary>
    ''' Fills the 32 extended output combo boxes, DigOUT09 to DigOUT40, from DigOUTParam indices 8
    ''' to 39. It keeps the offset of one between control number and index, so DigOUT17 reads index
    ''' 16.
    ''' </summary>
    Private Sub SetPageExtOutConfig()
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT09, CnfgIOPrm.DigOUTParam(8))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT10, CnfgIOPrm.DigOUTParam(9))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT11, CnfgIOPrm.DigOUTParam(10))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT12, CnfgIOPrm.DigOUTParam(11))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT13, CnfgIOPrm.DigOUTParam(12))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT14, CnfgIOPrm.DigOUTParam(13))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT15, CnfgIOPrm.DigOUTParam(14))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT16, CnfgIOPrm.DigOUTParam(15))

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT17, CnfgIOPrm.DigOUTParam(16))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT18, CnfgIOPrm.DigOUTParam(17))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT19, CnfgIOPrm.DigOUTParam(18))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT20, CnfgIOPrm.DigOUTParam(19))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT21, CnfgIOPrm.DigOUTParam(20))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT22, CnfgIOPrm.DigOUTParam(21))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT23, CnfgIOPrm.DigOUTParam(22))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT24, CnfgIOPrm.DigOUTParam(23))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT25, CnfgIOPrm.DigOUTParam(24))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT26, CnfgIOPrm.DigOUTParam(25))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT27, CnfgIOPrm.DigOUTParam(26))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT28, CnfgIOPrm.DigOUTParam(27))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT29, CnfgIOPrm.DigOUTParam(28))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT30, CnfgIOPrm.DigOUTParam(29))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT31, CnfgIOPrm.DigOUTParam(30))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT32, CnfgIOPrm.DigOUTParam(31))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT33, CnfgIOPrm.DigOUTParam(32))

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT34, CnfgIOPrm.DigOUTParam(33))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT35, CnfgIOPrm.DigOUTParam(34))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT36, CnfgIOPrm.DigOUTParam(35))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT37, CnfgIOPrm.DigOUTParam(36))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT38, CnfgIOPrm.DigOUTParam(37))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT39, CnfgIOPrm.DigOUTParam(38))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT40, CnfgIOPrm.DigOUTParam(39))

    End Sub

    ''' <summary>
    ''' Follows the same pattern for the four LED outputs, which come from a separate array,
    ''' LEDParam, at indices 0 to 3 rather than continuing DigOUTParam.
    ''' </summary>
    Private Sub SetPageLedOutConfig()
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed01, CnfgIOPrm.LEDParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed02, CnfgIOPrm.LEDParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed03, CnfgIOPrm.LEDParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed04, CnfgIOPrm.LEDParam(3))

    End Sub

    ''' <summary>
    ''' The steps run in a fixed order. The SndTyp combo box is set first because its SelectedIndex
    ''' is later passed to CompareSender. The enable check boxes are set before the limit blocks
    ''' because each limit is loaded only when its box is checked.
    ''' </summary>
    Private Sub SetPageSnd1Config()

        Try
            Dim i As Integer
            Dim InptSource As UInt16
            Dim Rslt As String

            InptSource = CnfgSnd01Prm.Snd0TypParam
            ' ParseSndData splits the single type word into the fields used below: the type, the
            ' alarm level, handling and open-alarm selections, and the four enable flags LoAlrm,
            ' LoWarn, HiAlrm and HiWarn.
            Dim ParsedData0 As SndTypDataPars = ParseSndData(InptSource)

            ' *** Type de troncon ***
            SetCmbBxIndex(CmbBx_SndTyp_Snd1, ParsedData0.SndTyp)
            ' The remaining three selections come from the same parsed word, so one stored type
            ' word drives all four combo boxes and the enable flags together.
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, ParsedData0.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, ParsedData0.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, ParsedData0.AlarmOpn)

            ' Snd0Table is flat and holds pair i at indices 2*i and 2*i+1. For i = 3 the pair is
            ' elements 6 and 7, stored in row 3, columns 0 and 1 of the buffer.
            For i = 0 To 15
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd01Prm.Snd0Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd01Prm.Snd0Table(2 * i + 1)
            Next
            ' The same 16 rows are then copied into SndTable under first index 0, the slot that
            ' belongs to this page; the Snd2 page uses slot 1.
            For i = 0 To 15
                SndTable(0, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(0, i, 1) = ModBusRam.SndUsr_Define(i, 1)
            Next

            ' Receives slot 0, matching the SndTable index written just above.
            SetMaxValSndCntrl(0)

            ' CompareSender gets the list size 16, the whole SndTable with slot 0, and the type
            ' index selected a few lines above. Its string result is then applied as the selected
            ' input type.
            Rslt = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)
            CmbBx_InpTyp_Snd1.SelectedItem = Rslt

            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)

            ' A flag value of exactly 1 checks the box; 0 or any other value leaves it unchecked.
            If ParsedData0.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd1.Checked = True Else ChckBx_LowAlrmEnb_Snd1.Checked = False
            If ParsedData0.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd1.Checked = True Else ChckBx_LowWarnEnb_Snd1.Checked = False
            If ParsedData0.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd1.Checked = True Else ChckBx_HighAlrmEnb_Snd1.Checked = False
            If ParsedData0.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd1.Checked = True Else ChckBx_HighWarnEnb_Snd1.Checked = False


            ' Each limit block below follows one scheme: clamp the stored raw value into the track
            ' bar's Minimum..Maximum, assign it, then show it divided by 10 in the numeric box.
            Dim SliderPos As Decimal = CDec(0.0)
            Dim tempShort As Short = 0

            ' When the box is unchecked, the track bar and numeric box keep whatever they showed
            ' before, so a disabled limit is not reset here.
            If ChckBx_LowAlrmEnb_Snd1.Checked Then
                tempShort = CnfgSnd01Prm.Snd0LowAlrmLim
                ' Clamping is needed because TrackBar.Value raises an exception outside its range,
                ' which would jump to the Catch and skip every later control. For example, a
                ' stored 1200 with a Maximum of 1000 becomes 1000.
                If tempShort > TrckBr_LowAlrm_Snd1.Maximum Then tempShort = CShort(TrckBr_LowAlrm_Snd1.Maximum)
                If tempShort < TrckBr_LowAlrm_Snd1.Minimum Then tempShort = CShort(TrckBr_LowAlrm_Snd1.Minimum)
                TrckBr_LowAlrm_Snd1.Value = CInt(tempShort)
                SliderPos = New Decimal(CInt(tempShort))
                ' The numeric box shows the raw value divided by 10, so a raw 355 displays as
                ' 35.5. Decimal division keeps this exact, with no floating-point rounding.
                NumUpDwn_LowAlrm_Snd1.Value = SliderPos / 10
            End If

            If ChckBx_LowWarnEnb_Snd1.Checked Then
                tempShort = CnfgSnd01Prm.Snd0LowWarnLim
                If tempShort > TrckBr_LowWarn_Snd1.Maximum Then tempShort = CShort(TrckBr_LowWarn_Snd1.Maximum)
                If tempShort < TrckBr_LowWarn_Snd1.Minimum Then tempShort = CShort(TrckBr_LowWarn_Snd1.Minimum)
                TrckBr_LowWarn_Snd1.Value = CInt(tempShort)
                SliderPos = New Decimal(CInt(tempShort))
                NumUpDwn_LowWarn_Snd1.Value = SliderPos / 10
            End If

            If ChckBx_HighAlrmEnb_Snd1.Checked Then
                tempShort = CnfgSnd01Prm.Snd0HighAlrmLim
                If tempShort > TrckBr_HighAlrm_Snd1.Maximum Then tempShort = CShort(TrckBr_HighAlrm_Snd1.Maximum)
                If tempShort < TrckBr_HighAlrm_Snd1.Minimum Then tempShort = CShort(TrckBr_HighAlrm_Snd1.Minimum)
                TrckBr_HighAlrm_Snd1.Value = CInt(tempShort)
                SliderPos = New Decimal(CInt(tempShort))
                NumUpDwn_HighAlrm_Snd1.Value = SliderPos / 10
            End If

            If ChckBx_HighWarnEnb_Snd1.Checked Then
                tempShort = CnfgSnd01Prm.Snd0HighWarnLim
                If tempShort > TrckBr_HighWarn_Snd1.Maximum Then tempShort = CShort(TrckBr_HighWarn_Snd1.Maximum)
                If tempShort < TrckBr_HighWarn_Snd1.Minimum Then tempShort = CShort(TrckBr_HighWarn_Snd1.Minimum)
                TrckBr_HighWarn_Snd1.Value = CInt(tempShort)
                SliderPos = New Decimal(CInt(tempShort))
                NumUpDwn_HighWarn_Snd1.Value = SliderPos / 10
            End If


        Catch ex As Exception
            ' Any exception in the steps above ends the method here with a message naming it.
            ' Controls after the failing step keep their previous contents, and no error is passed
            ' to the caller.
            MsgBox("SetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors SetPageSnd1Config for the second Snd, reading the Snd1* fields of the same
    ''' CnfgSnd01Prm structure and writing SndTable slot 1. A change to one method usually needs the
    ''' same change in the other.
    ''' </summary>
    Private Sub SetPageSnd2Config()

        Try
            Dim i As Integer
            Dim InptSource As UInt16
            Dim Rslt As String = ""

            InptSource = CnfgSnd01Prm.Snd1TypParam
            Dim ParsedData0 As SndTypDataPars = ParseSndData(InptSource)

            ' *** Type de troncon ***
            SetCmbBxIndex(CmbBx_SndTyp_Snd2, ParsedData0.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, ParsedData0.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, ParsedData0.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, ParsedData0.AlarmOpn)

            ' Overwrites the same ModBusRam.SndUsr_Define buffer the Snd1 page filled, so
            ' whichever page was set last determines its contents.
            For i = 0 To 15
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd01Prm.Snd1Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd01Prm.Snd1Table(2 * i + 1)
            Next

            For i = 0 To 15
                SndTable(1, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(1, i, 1) = ModBusRam.SndUsr_Define(i, 1)
            Next

            SetMaxValSndCntrl(1)

            ' Passes slot 1 and the Snd2 type index, so the lookup is made against this page's
            ' table.
            Rslt = CompareSender(listOfSenderValuesDict, 16, SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd2.SelectedItem = Rslt

            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)
            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)

            ' Same rule as the first page: only a flag value of 1 checks the box.
            If ParsedData0.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd2.Checked = True Else ChckBx_LowAlrmEnb_Snd2.Checked = False
            If ParsedData0.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd2.Checked = True Else ChckBx_LowWarnEnb_Snd2.Checked = False
            If ParsedData0.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd2.Checked = True Else ChckBx_HighAlrmEnb_Snd2.Checked = False
            If ParsedData0.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd2.Checked = True Else ChckBx_HighWarnEnb_Snd2.Checked = False

            Dim SliderPos As Decimal = CDec(0.0)
            Dim tempShort As Short = 0

            ' The four limit blocks repeat the first page's clamp-then-divide-by-10 scheme against
            ' the Snd2 track bars. For example, a stored -50 with a Minimum of 0 is raised to 0
            ' and displayed as 0.
            If ChckBx_LowAlrmEnb_Snd2.Checked = True Then
                tempShort = CnfgSnd01Prm.Snd1LowAlrmLim
                If tempShort > TrckBr_LowAlrm_Snd2.Maximum Then tempShort = CShort(TrckBr_LowAlrm_Snd2.Maximum)
                If tempShort < TrckBr_LowAlrm_Snd2.Minimum Then tempShort = CShort(TrckBr_LowAlrm_Snd2.Minimum)
                TrckBr_LowAlrm_Snd2.Value = CInt(tempShort)
                SliderPos = New Decimal(CInt(tempShort))
                NumUpDwn_LowAlrm_Snd2.Value = SliderPos / 10
            End If
            If ChckBx_LowWarnEnb_Snd2.Checked Then
                tempShort = CnfgSnd01Prm.Snd1LowWarnLim
                If tempShort > TrckBr_LowWarn_Snd2.Maximum Then tempShort = CShort(TrckBr_LowWarn_Snd2.Maximum)
                If tempShort < TrckBr_LowWarn_Snd2.Minimum Then tempShort = CShort(TrckBr_LowWarn_Snd2.Minimum)
                TrckBr_LowWarn_Snd2.Value = CInt(tempShort)
                SliderPos = New Decimal(CInt(tempShort))
                NumUpDwn_LowWarn_Snd2.Value = SliderPos / 10
            End If
            If ChckBx_HighAlrmEnb_Snd2.Checked Then
                tempShort = CnfgSnd01Prm.Snd1HighAlrmLim
                If tempShort > TrckBr_HighAlrm_Snd2.Maximum Then tempShort = CShort(TrckBr_HighAlrm_Snd2.Maximum)
                If tempShort < TrckBr_HighAlrm_Snd2.Minimum Then tempShort = CShort(TrckBr_HighAlrm_Snd2.Minimum)
                TrckBr_HighAlrm_Snd2.Value = CInt(tempShort)
                SliderPos = New Decimal(CInt(tempShort))
                NumUpDwn_HighAlrm_Snd2.Value = SliderPos / 10

            End If
            If ChckBx_HighWarnEnb_Snd2.Checked Then
                tempShort = CnfgSnd01Prm.Snd1HighWarnLim
                If tempShort > TrckBr_HighWarn_Snd2.Maximum Then tempShort = CShort(TrckBr_HighWarn_Snd2.Maximum)
                If tempShort < TrckBr_HighWarn_Snd2.Minimum Then tempShort = CShort(TrckBr_HighWarn_Snd2.Minimum)
                TrckBr_HighWarn_Snd2.Value = CInt(tempShort)
                SliderPos = New Decimal(CInt(tempShort))
                NumUpDwn_HighWarn_Snd2.Value = SliderPos / 10

            End If


        Catch ex As Exception
            ' Reports errors the same way as the first page, with this method's name in the
            ' message so the two pages can be told apart.
            MsgBox("SetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region


End Class
End Namespace
