' Unpacks sender configuration blocks from the Modbus read buffer MBRdRegBuf into the shared
' CnfgSnd01Prm and CnfgSnd23Prm structures, then writes one sender's values onto a DK_SenderD650
' page control. Two senders share each structure: senders 0 and 1 use CnfgSnd01Prm, senders 2 and
' 3 use CnfgSnd23Prm. The page writers read only those structures and never the buffer, so the
' matching InitSetCnfgSndNPrm call must run first. The page writers also copy the sender's curve
' into SndUsr_Define and the shared SndTable. The graph-edit click handler passes SndTable to
' objSenderChart_Glb and, once that dialog closes, rebuilds the input-type list and reapplies
' SetMaxValSndCntrl for the page.
Imports System.IO.Ports
Imports Microsoft.Win32
Imports ClassModbusRTU
Imports DK_MultiControls.DK_MyNumericUpDown
Imports DK_MultiControls.DK_MySwitchButton

Namespace D9001D
Partial Public Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handler for a sender page's graph-edit button. The button's grandparent is cast to
    ''' DK_SenderD650, and there is no Try here, so any other parent chain throws out of the
    ''' handler.
    ''' </summary>
    Private Sub DK_SenderD650_Btn_Snd_GrphEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' 1. Determine which control's parent we are carrying out the btn click event on.
        ' 1.a If it is a Sender control.

        Dim tmpSndCntrl As DK_MultiControls.DK_SenderD650 = CType(sender.parent.parent, DK_MultiControls.DK_SenderD650)

        Dim tmpSndCntrlNm As String = CType(tmpSndCntrl, DK_MultiControls.DK_SenderD650).Name

        ' The page index comes from the last two characters of the control name, minus one. A name
        ' ending in "03" gives 2. A name with a non-numeric suffix makes CInt throw.
        Dim tmpIdx As Integer = CInt(tmpSndCntrlNm.Substring(tmpSndCntrlNm.Length - 2, 2)) - 1

        Dim origSelInputTyp As Integer
        Dim origSndTyp As Integer
        Dim selInputTyp As Integer

        ' Both selections are captured before the dialog opens, because the input-type list is
        ' cleared and refilled afterwards. Clearing it would otherwise lose the chosen index.
        origSelInputTyp = tmpSndCntrl.CmbBx_InpTyp_Snd.SelectedIndex
        origSndTyp = tmpSndCntrl.CmbBx_SndTyp_Snd.SelectedIndex

        ' With FindSelectAnalogInputType as shown, sender types 1 to 15 give 1, which selects the
        ' temperature list below. Any other index gives -1, matches no branch, and leaves the list
        ' empty after the Clear.
        selInputTyp = FindSelectAnalogInputType(origSndTyp)

        ' SndPgIx is shared form state. It is set before the dialog opens so that both the chart
        ' form and the SetMaxValSndCntrl call at the end work on the same page.
        SndPgIx = tmpIdx
        objSenderChart_Glb.getSenderPgIdx = SndPgIx

        objSenderChart_Glb.getSetSenderTable = SndTable     ' *** Needed by the form to edit the latest Sender Table Data ***

        ' ShowDialog is modal, so the list rebuild below runs only after the user closes the chart
        ' editor.
        objSenderChart_Glb.ShowDialog()

        ' Clearing the items also resets SelectedIndex to -1, which is why each branch restores
        ' origSelInputTyp.
        tmpSndCntrl.CmbBx_InpTyp_Snd.Items.Clear()

        If selInputTyp = 0 Then
            tmpSndCntrl.CmbBx_InpTyp_Snd.Items.AddRange(SndPresTypeStrXML.ToArray())
            ' Restoring the old index throws ArgumentOutOfRangeException if the refilled list has
            ' fewer entries than that index. -1 is accepted and shows no selection.
            tmpSndCntrl.CmbBx_InpTyp_Snd.SelectedIndex = origSelInputTyp
        ElseIf selInputTyp = 1 Then
            tmpSndCntrl.CmbBx_InpTyp_Snd.Items.AddRange(SndTempTypeStrXML.ToArray())
            tmpSndCntrl.CmbBx_InpTyp_Snd.SelectedIndex = origSelInputTyp
        ElseIf selInputTyp = 2 Then
            tmpSndCntrl.CmbBx_InpTyp_Snd.Items.AddRange(SndPercTypeStrXML.ToArray())
            tmpSndCntrl.CmbBx_InpTyp_Snd.SelectedIndex = origSelInputTyp
        End If


        ' Runs for every outcome, including the case where no list was refilled, so the page
        ' limits are refreshed against whatever the dialog left in SndTable.
        SetMaxValSndCntrl(SndPgIx, tmpSndCntrl)

    End Sub

    ''' <summary>
    ''' Maps a sender-type combo index to the analog input-type group used by the click handler.
    ''' Only indexes 1 through 15 are recognised, and each maps to 1. Index 0, negative values and
    ''' anything above 15 return the initial -1.
    ''' </summary>
    Public Function FindSelectAnalogInputType(ByVal index As Integer) As Integer

        ' Returns the index of the input type array to be used in subsequent processing.
        ' The index is to the corresponding array data.

        Dim tmpIdx As Integer = -1

        Try


            Select Case index

                Case 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15
                    ' Standard Sender.
                    tmpIdx = 1


            End Select

        Catch ex As Exception
            ' The If False guard means an exception here never shows a message, and the function
            ' still returns tmpIdx.
            If False Then MessageBox.Show("MainFrmm/FindSelectAnalogInputType() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK,
                    MessageBoxIcon.Error)
        End Try

        Return tmpIdx

    End Function

    ''' <summary>
    ''' Fills the sender 0 fields of CnfgSnd01Prm from a 63-register block at mbAdr. Register 0
    ''' holds the type word, 1 to 4 the four limits and 5 to 36 the 32-entry table. Registers 37 to
    ''' 44 hold 16 name bytes, 45 to 53 hold 18 low-alarm text bytes and 54 to 62 hold 18 high-alarm
    ''' text bytes.
    ''' </summary>
    Private Sub InitSetCnfgSnd0Prm(mbAdr As Integer)

        Dim ix As Integer

        Dim tmpByt As Byte
        Dim mbIx As Integer

        Try

            tmpByt = 0

            ' mbAdr is halved to a register index. CInt rounds halves to even, so an odd address
            ' lands on a neighbouring register: 5 gives 2, and 7 gives 4.
            mbIx = CInt(mbAdr / 2)

            ' The type word is kept unsigned because ParseSndData later splits it into bit fields.
            CnfgSnd01Prm.Snd0TypParam = MBRdRegBuf(mbIx)
            ' Reinterprets the unsigned 16-bit register as a signed value. 0xFFFF Xor 0x8000 is
            ' 0x7FFF, and minus 0x8000 gives -1. 0x0005 becomes 0x8005 - 0x8000 = 5.
            CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBRdRegBuf(mbIx + 1) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBRdRegBuf(mbIx + 2) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBRdRegBuf(mbIx + 3) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBRdRegBuf(mbIx + 4) Xor &H8000) - &H8000)

            ' All 32 table words use the same signed conversion. The page writers later read them
            ' in pairs.
            For ix = 0 To 31
                CnfgSnd01Prm.Snd0Table(ix) = CShort((MBRdRegBuf(mbIx + 5 + ix) Xor &H8000) - &H8000)
            Next

            For ix = 0 To 7
                ' Each register holds two characters, low byte first. A register of 0x1234 fills
                ' index 2*ix with 0x34 and index 2*ix+1 with 0x12. The shift binds tighter than
                ' And, so the high byte is (value >> 8) And &HFF.
                CnfgSnd01Prm.Snd0NameStr(2 * ix) = CByte(MBRdRegBuf(mbIx + 37 + ix) And &HFF)
                CnfgSnd01Prm.Snd0NameStr(2 * ix + 1) = CByte(MBRdRegBuf(mbIx + 37 + ix) >> 8 And &HFF)
            Next

            ' The alarm texts use nine registers each, one more than the name, giving 18 bytes per
            ' text.
            For ix = 0 To 8
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * ix) = CByte(MBRdRegBuf(mbIx + 45 + ix) And &HFF)
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * ix + 1) = CByte(MBRdRegBuf(mbIx + 45 + ix) >> 8 And &HFF)
            Next

            For ix = 0 To 8
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * ix) = CByte(MBRdRegBuf(mbIx + 54 + ix) And &HFF)
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * ix + 1) = CByte(MBRdRegBuf(mbIx + 54 + ix) >> 8 And &HFF)
            Next

        Catch ex As Exception
            ' A failure such as an index past the end of MBRdRegBuf stops partway. Fields already
            ' assigned keep their new values, and the rest keep their old ones.
            MsgBox("InitSetCnfgSnd0Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same 63-register layout and conversions as InitSetCnfgSnd0Prm, written to the sender 1
    ''' fields of CnfgSnd01Prm.
    ''' </summary>
    Private Sub InitSetCnfgSnd1Prm(mbAdr As Integer)

        Dim ix As Integer

        Dim tmpByt As Byte
        Dim mbIx As Integer

        Try

            tmpByt = 0

            mbIx = CInt(mbAdr / 2)

            CnfgSnd01Prm.Snd1TypParam = MBRdRegBuf(mbIx)
            CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBRdRegBuf(mbIx + 1) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBRdRegBuf(mbIx + 2) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBRdRegBuf(mbIx + 3) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBRdRegBuf(mbIx + 4) Xor &H8000) - &H8000)

            For ix = 0 To 31
                CnfgSnd01Prm.Snd1Table(ix) = CShort((MBRdRegBuf(mbIx + 5 + ix) Xor &H8000) - &H8000)
            Next

            For ix = 0 To 7
                CnfgSnd01Prm.Snd1NameStr(2 * ix) = CByte(MBRdRegBuf(mbIx + 37 + ix) And &HFF)
                CnfgSnd01Prm.Snd1NameStr(2 * ix + 1) = CByte(MBRdRegBuf(mbIx + 37 + ix) >> 8 And &HFF)
            Next

            For ix = 0 To 8
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * ix) = CByte(MBRdRegBuf(mbIx + 45 + ix) And &HFF)
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * ix + 1) = CByte(MBRdRegBuf(mbIx + 45 + ix) >> 8 And &HFF)
            Next

            For ix = 0 To 8
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * ix) = CByte(MBRdRegBuf(mbIx + 54 + ix) And &HFF)
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * ix + 1) = CByte(MBRdRegBuf(mbIx + 54 + ix) >> 8 And &HFF)
            Next

        Catch ex As Exception
            MsgBox("InitSetCnfgSnd1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same layout again for sender 2. This is the first of the two senders stored in CnfgSnd23Prm.
    ''' </summary>
    Private Sub InitSetCnfgSnd2Prm(mbAdr As Integer)

        Dim ix As Integer

        Dim tmpByt As Byte
        Dim mbIx As Integer

        Try

            tmpByt = 0

            mbIx = CInt(mbAdr / 2)

            CnfgSnd23Prm.Snd2TypParam = MBRdRegBuf(mbIx)
            CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBRdRegBuf(mbIx + 1) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBRdRegBuf(mbIx + 2) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBRdRegBuf(mbIx + 3) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBRdRegBuf(mbIx + 4) Xor &H8000) - &H8000)

            For ix = 0 To 31
                CnfgSnd23Prm.Snd2Table(ix) = CShort((MBRdRegBuf(mbIx + 5 + ix) Xor &H8000) - &H8000)
            Next

            For ix = 0 To 7
                CnfgSnd23Prm.Snd2NameStr(2 * ix) = CByte(MBRdRegBuf(mbIx + 37 + ix) And &HFF)
                CnfgSnd23Prm.Snd2NameStr(2 * ix + 1) = CByte(MBRdRegBuf(mbIx + 37 + ix) >> 8 And &HFF)
            Next

            For ix = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * ix) = CByte(MBRdRegBuf(mbIx + 45 + ix) And &HFF)
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * ix + 1) = CByte(MBRdRegBuf(mbIx + 45 + ix) >> 8 And &HFF)
            Next

            For ix = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * ix) = CByte(MBRdRegBuf(mbIx + 54 + ix) And &HFF)
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * ix + 1) = CByte(MBRdRegBuf(mbIx + 54 + ix) >> 8 And &HFF)
            Next

        Catch ex As Exception
            MsgBox("InitSetCnfgSnd2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same layout for sender 3, filling the second half of CnfgSnd23Prm.
    ''' </summary>
    Private Sub InitSetCnfgSnd3Prm(mbAdr As Integer)

        Dim ix As Integer

        Dim tmpByt As Byte
        Dim mbIx As Integer

        Try

            tmpByt = 0

            mbIx = CInt(mbAdr / 2)

            CnfgSnd23Prm.Snd3TypParam = MBRdRegBuf(mbIx)
            CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBRdRegBuf(mbIx + 1) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBRdRegBuf(mbIx + 2) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBRdRegBuf(mbIx + 3) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBRdRegBuf(mbIx + 4) Xor &H8000) - &H8000)

            For ix = 0 To 31
                CnfgSnd23Prm.Snd3Table(ix) = CShort((MBRdRegBuf(mbIx + 5 + ix) Xor &H8000) - &H8000)
            Next

            For ix = 0 To 7
                CnfgSnd23Prm.Snd3NameStr(2 * ix) = CByte(MBRdRegBuf(mbIx + 37 + ix) And &HFF)
                CnfgSnd23Prm.Snd3NameStr(2 * ix + 1) = CByte(MBRdRegBuf(mbIx + 37 + ix) >> 8 And &HFF)
            Next

            For ix = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * ix) = CByte(MBRdRegBuf(mbIx + 45 + ix) And &HFF)
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * ix + 1) = CByte(MBRdRegBuf(mbIx + 45 + ix) >> 8 And &HFF)
            Next

            For ix = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * ix) = CByte(MBRdRegBuf(mbIx + 54 + ix) And &HFF)
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * ix + 1) = CByte(MBRdRegBuf(mbIx + 54 + ix) >> 8 And &HFF)
            Next

        Catch ex As Exception
            MsgBox("InitSetCnfgSnd3Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Writes sender 0, taken from the Snd0 fields of CnfgSnd01Prm, onto page 0. InitSetCnfgSnd0Prm
    ''' must have run first, or the page shows whatever the structure last held.
    ''' </summary>
    Private Sub SetPageSnd1Config(cntrl As DK_MultiControls.DK_SenderD650)

        Dim ix As Integer
        Dim tmpParam As UInt16
        Dim tmpSndDataPars As SndTypDataPars
        Dim tmpSnsrValNm As String

        Dim tmpDspVal As Decimal
        Dim tmpShtInt As Int16

        Try

            tmpParam = CnfgSnd01Prm.Snd0TypParam

            ' ParseSndData splits the packed type word into the sender type, alarm level, alarm
            ' handling, open-alarm option and the four limit-enable flags used below.
            tmpSndDataPars = ParseSndData(tmpParam)

            ' *** =================================== ***

            SetCmbBxIndex(cntrl.CmbBx_SndTyp_Snd, tmpSndDataPars.SndTyp)
            ' The sender type must be selected first, because its SelectedIndex is passed to
            ' CompareSender further down.
            SetCmbBxIndex(cntrl.CmbBx_AlrmTyp_Snd, tmpSndDataPars.AlarmLvl)
            SetCmbBxIndex(cntrl.CmbBx_AlrmHndl_Snd, tmpSndDataPars.AlarmHnd)
            SetCmbBxIndex(cntrl.CmbBx_OpnAlrm_Snd, tmpSndDataPars.AlarmOpn)

            ' *** =================================== ***

            For ix = 0 To 15
                ' The 32 table words become 16 pairs: even entries go to column 0 and odd entries
                ' to column 1. Snd0Table(6) and Snd0Table(7), for example, become row 3.
                SndUsr_Define(ix, 0) = CnfgSnd01Prm.Snd0Table(2 * ix)
                SndUsr_Define(ix, 1) = CnfgSnd01Prm.Snd0Table(2 * ix + 1)
            Next

            For ix = 0 To 15
                ' Plane 0 of SndTable is the same shared table that the graph-edit handler gives
                ' to the chart dialog, so the editor opens on the values just read.
                SndTable(0, ix, 0) = SndUsr_Define(ix, 0)
                SndTable(0, ix, 1) = SndUsr_Define(ix, 1)
            Next

            ' This is called before the limit clamping below, so whatever it sets on the page is
            ' in place when that code reads the trackbars' Minimum and Maximum.
            SetMaxValSndCntrl(0, cntrl)

            ' CompareSender looks up the 16 rows of plane 0 of SndTable for the current sender
            ' type. The name it returns chooses the input-type entry.
            tmpSnsrValNm = CompareSender(listOfSenderValuesDict, 16, SndTable, 0, cntrl.CmbBx_SndTyp_Snd.SelectedIndex,
                            allSenderTypeDict, allSenderDict)
            cntrl.CmbBx_InpTyp_Snd.SelectedItem = tmpSnsrValNm

            ' The name and alarm texts come from the byte arrays filled by InitSetCnfgSnd0Prm.
            cntrl.MskdTxtBx_SndName_Snd.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            cntrl.MskdTxtBx_LowAlrm_Snd.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            cntrl.MskdTxtBx_HighAlrm_Snd.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)

            ' *** ============================================= ***

            If tmpSndDataPars.LoAlrm = 1 Then
                ' Only a flag value of exactly 1 checks a box. Any other value unchecks it.
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = False
            End If

            If tmpSndDataPars.LoWarn = 1 Then
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = False
            End If

            If tmpSndDataPars.HiAlrm = 1 Then
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = False
            End If

            If tmpSndDataPars.HiWarn = 1 Then
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = False
            End If

            ' *** ============================================= ***

            tmpDspVal = 0
            tmpShtInt = 0

            ' Limits are written only when their enable flag is set. Disabled limits leave the
            ' trackbar and up-down at their previous values.
            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked Then

                tmpShtInt = CnfgSnd01Prm.Snd0LowAlrmLim

                ' Clamps the raw limit into the trackbar range. With Minimum -1000, a stored -1500
                ' becomes -1000 and displays as -100.0.
                If tmpShtInt > cntrl.TrckBr_LowAlrm_Snd.Maximum Then tmpShtInt = cntrl.TrckBr_LowAlrm_Snd.Maximum
                If tmpShtInt < cntrl.TrckBr_LowAlrm_Snd.Minimum Then tmpShtInt = cntrl.TrckBr_LowAlrm_Snd.Minimum

                cntrl.TrckBr_LowAlrm_Snd.Value = CInt(tmpShtInt)

                tmpDspVal = New Decimal(CInt(tmpShtInt))
                ' Raw limits are in tenths: 253 displays as 25.3. A value outside the up-down's
                ' own range throws, and the Catch then skips the remaining limits.
                cntrl.NumUpDwn_LowAlrm_Snd.Value = tmpDspVal / New Decimal(10)

            End If

            ' The low-warning limit follows the same enable, clamp and divide-by-ten steps.
            If cntrl.ChckBx_LowWarnEnb_Snd.Checked Then

                tmpShtInt = CnfgSnd01Prm.Snd0LowWarnLim

                If tmpShtInt > cntrl.TrckBr_LowWarn_Snd.Maximum Then tmpShtInt = cntrl.TrckBr_LowWarn_Snd.Maximum
                If tmpShtInt < cntrl.TrckBr_LowWarn_Snd.Minimum Then tmpShtInt = cntrl.TrckBr_LowWarn_Snd.Minimum

                cntrl.TrckBr_LowWarn_Snd.Value = CInt(tmpShtInt)

                tmpDspVal = New Decimal(CInt(tmpShtInt))
                cntrl.NumUpDwn_LowWarn_Snd.Value = tmpDspVal / New Decimal(10)

            End If

            ' The high-alarm limit is handled the same way, using the high-alarm trackbar's
            ' bounds.
            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked Then

                tmpShtInt = CnfgSnd01Prm.Snd0HighAlrmLim

                If tmpShtInt > cntrl.TrckBr_HighAlrm_Snd.Maximum Then tmpShtInt = cntrl.TrckBr_HighAlrm_Snd.Maximum
                If tmpShtInt < cntrl.TrckBr_HighAlrm_Snd.Minimum Then tmpShtInt = cntrl.TrckBr_HighAlrm_Snd.Minimum

                cntrl.TrckBr_HighAlrm_Snd.Value = CInt(tmpShtInt)

                tmpDspVal = New Decimal(CInt(tmpShtInt))
                cntrl.NumUpDwn_HighAlrm_Snd.Value = tmpDspVal / New Decimal(10)

            End If

            ' The high-warning limit is last, so any exception above leaves it unchanged.
            If cntrl.ChckBx_HighWarnEnb_Snd.Checked Then

                tmpShtInt = CnfgSnd01Prm.Snd0HighWarnLim

                If tmpShtInt > cntrl.TrckBr_HighWarn_Snd.Maximum Then tmpShtInt = cntrl.TrckBr_HighWarn_Snd.Maximum
                If tmpShtInt < cntrl.TrckBr_HighWarn_Snd.Minimum Then tmpShtInt = cntrl.TrckBr_HighWarn_Snd.Minimum

                cntrl.TrckBr_HighWarn_Snd.Value = CInt(tmpShtInt)

                tmpDspVal = New Decimal(CInt(tmpShtInt))
                cntrl.NumUpDwn_HighWarn_Snd.Value = tmpDspVal / New Decimal(10)

            End If

        Catch ex As Exception
            ' Errors are reported in a message box. Controls already set keep their new values.
            MsgBox("SetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Same sequence as SetPageSnd1Config, but for sender 1 (the Snd1 fields of CnfgSnd01Prm) on
    ''' page 1. InitSetCnfgSnd1Prm must have run first.
    ''' </summary>
    Private Sub SetPageSnd2Config(cntrl As DK_MultiControls.DK_SenderD650)

        Dim ix As Integer
        Dim tmpParam As UInt16
        Dim tmpSndDataPars As SndTypDataPars
        Dim tmpSnsrValNm As String

        Dim tmpDspVal As Decimal
        Dim tmpShtInt As Int16


        Try

            tmpParam = CnfgSnd01Prm.Snd1TypParam

            tmpSndDataPars = ParseSndData(tmpParam)

            ' *** ======================================== ***

            SetCmbBxIndex(cntrl.CmbBx_SndTyp_Snd, tmpSndDataPars.SndTyp)
            SetCmbBxIndex(cntrl.CmbBx_AlrmTyp_Snd, tmpSndDataPars.AlarmLvl)
            SetCmbBxIndex(cntrl.CmbBx_AlrmHndl_Snd, tmpSndDataPars.AlarmHnd)
            SetCmbBxIndex(cntrl.CmbBx_OpnAlrm_Snd, tmpSndDataPars.AlarmOpn)

            ' *** ======================================== ***

            For ix = 0 To 15
                ' The pairs are split into even and odd columns just as for sender 0.
                SndUsr_Define(ix, 0) = CnfgSnd01Prm.Snd1Table(2 * ix)
                SndUsr_Define(ix, 1) = CnfgSnd01Prm.Snd1Table(2 * ix + 1)
            Next

            For ix = 0 To 15
                ' This fills plane 1 of SndTable, the plane the chart dialog edits when SndPgIx is
                ' 1.
                SndTable(1, ix, 0) = SndUsr_Define(ix, 0)
                SndTable(1, ix, 1) = SndUsr_Define(ix, 1)
            Next

            SetMaxValSndCntrl(1, cntrl)

            ' The sender type is looked up against plane 1, matching the page index passed to
            ' SetMaxValSndCntrl.
            tmpSnsrValNm = CompareSender(listOfSenderValuesDict, 16, SndTable, 1, cntrl.CmbBx_SndTyp_Snd.SelectedIndex,
                            allSenderTypeDict, allSenderDict)
            cntrl.CmbBx_InpTyp_Snd.SelectedItem = tmpSnsrValNm

            cntrl.MskdTxtBx_SndName_Snd.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)
            cntrl.MskdTxtBx_LowAlrm_Snd.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            cntrl.MskdTxtBx_HighAlrm_Snd.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)

            ' *** ============================================= ***

            If tmpSndDataPars.LoAlrm = 1 Then
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = False
            End If

            If tmpSndDataPars.LoWarn = 1 Then
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = False
            End If

            If tmpSndDataPars.HiAlrm = 1 Then
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = False
            End If

            If tmpSndDataPars.HiWarn = 1 Then
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = False
            End If

            ' *** ============================================= ***

            tmpDspVal = 0
            tmpShtInt = 0

            ' The same enable, clamp and tenths rules as SetPageSnd1Config apply to all four
            ' sender 1 limits.
            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked Then

                tmpShtInt = CnfgSnd01Prm.Snd1LowAlrmLim

                If tmpShtInt > cntrl.TrckBr_LowAlrm_Snd.Maximum Then tmpShtInt = cntrl.TrckBr_LowAlrm_Snd.Maximum
                If tmpShtInt < cntrl.TrckBr_LowAlrm_Snd.Minimum Then tmpShtInt = cntrl.TrckBr_LowAlrm_Snd.Minimum

                cntrl.TrckBr_LowAlrm_Snd.Value = CInt(tmpShtInt)

                tmpDspVal = New Decimal(CInt(tmpShtInt))
                cntrl.NumUpDwn_LowAlrm_Snd.Value = tmpDspVal / New Decimal(10)

            End If

            If cntrl.ChckBx_LowWarnEnb_Snd.Checked Then

                tmpShtInt = CnfgSnd01Prm.Snd1LowWarnLim

                If tmpShtInt > cntrl.TrckBr_LowWarn_Snd.Maximum Then tmpShtInt = cntrl.TrckBr_LowWarn_Snd.Maximum
                If tmpShtInt < cntrl.TrckBr_LowWarn_Snd.Minimum Then tmpShtInt = cntrl.TrckBr_LowWarn_Snd.Minimum

                cntrl.TrckBr_LowWarn_Snd.Value = CInt(tmpShtInt)

                tmpDspVal = New Decimal(CInt(tmpShtInt))
                cntrl.NumUpDwn_LowWarn_Snd.Value = tmpDspVal / New Decimal(10)

            End If

            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked Then

                tmpShtInt = CnfgSnd01Prm.Snd1HighAlrmLim

                If tmpShtInt > cntrl.TrckBr_HighAlrm_Snd.Maximum Then tmpShtInt = cntrl.TrckBr_HighAlrm_Snd.Maximum
                If tmpShtInt < cntrl.TrckBr_HighAlrm_Snd.Minimum Then tmpShtInt = cntrl.TrckBr_HighAlrm_Snd.Minimum

                cntrl.TrckBr_HighAlrm_Snd.Value = CInt(tmpShtInt)

                tmpDspVal = New Decimal(CInt(tmpShtInt))
                cntrl.NumUpDwn_HighAlrm_Snd.Value = tmpDspVal / New Decimal(10)

            End If

            If cntrl.ChckBx_HighWarnEnb_Snd.Checked Then

                tmpShtInt = CnfgSnd01Prm.Snd1HighWarnLim

                If tmpShtInt > cntrl.TrckBr_HighWarn_Snd.Maximum Then tmpShtInt = cntrl.TrckBr_HighWarn_Snd.Maximum
                If tmpShtInt < cntrl.TrckBr_HighWarn_Snd.Minimum Then tmpShtInt = cntrl.TrckBr_HighWarn_Snd.Minimum

                cntrl.TrckBr_HighWarn_Snd.Value = CInt(tmpShtInt)

                tmpDspVal = New Decimal(CInt(tmpShtInt))
                cntrl.NumUpDwn_HighWarn_Snd.Value = tmpDspVal / New Decimal(10)

            End If

        Catch ex As Exception
            MsgBox("SetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

End Class
End Namespace
