' Polls the meter over Modbus and decodes its register blocks into the form's panel objects. It
' also saves and loads parameter files. A timer tick runs ApplicationJobList; for a job with ID 1
' it reads, in this order, measurements, THD, current and voltage harmonics, maximum/average
' values, energy counters and alarms. Each reader clears the shared MBVariable.MBRdRegBuf, sets
' address and size with SetMBVars, calls Glb_ReadHoldingRegister and decodes only when that
' returns 1, so each must finish with the buffer before the next read reuses it. The Convert_
' helpers turn register words into signed, 32-bit, 64-bit and float values, and AddJob, RemoveJob
' and the run counts decide which jobs stay in JobList between ticks.
Imports System.Threading
Imports D9001D.MBVariable
Imports System.IO
Imports System.Drawing.Printing
Imports D9001D.threadLogger_Class
Imports DK_Tariff
Imports D9001D.Tariff_Class
Imports System.Data.SqlClient
Imports DK_MultiControls

Namespace D9001D
Partial Public Class frmGlobalMain_440
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decodes feeders 9 to 12 from the energy block already in MBRdRegBuf, using the layout
    ''' Read_EnergyVal applies but with each field written out, for bases &amp;H94, &amp;HA4,
    ''' &amp;HB4 and &amp;HC4. Each base is &amp;H4 + &amp;H10 × feeder, e.g. feeder 9 gives &amp;H4
    ''' + &amp;H90 = &amp;H94. It does no read of its own, so Read_Energy1Values must fill the
    ''' buffer first.
    ''' </summary>
    Private Sub Read_F9F10F11F12_EnergyVal()


        ' Added to every import index to reach the matching export counter; it must stay equal to
        ' the &H2BC step Read_EnergyVal adds between its two passes.
        Dim offsetFromF9_to_F10 As Integer = &H2BC

        ' Each counter spans four registers, so L1, L2 and L3 sit 4 apart; Qi is &HD0 above P
        ' (&H94 + &HD0 = &H164) and Qc &H1A0 above P (&H234).
        F9DkEnergyImport440.P_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H94)
        F9DkEnergyImport440.P_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H98)
        F9DkEnergyImport440.P_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H9C)
        F9DkEnergyImport440.Qi_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H164)
        F9DkEnergyImport440.Qi_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H168)
        F9DkEnergyImport440.Qi_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H16C)
        F9DkEnergyImport440.Qc_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H234)
        F9DkEnergyImport440.Qc_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H238)
        F9DkEnergyImport440.Qc_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H23C)


        ' Export counters repeat the import fields shifted by the offset, e.g. P_L1 at &H94 +
        ' &H2BC = &H350.
        F9DkEnergyExport440.P_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H94 + offsetFromF9_to_F10)
        F9DkEnergyExport440.P_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H98 + offsetFromF9_to_F10)
        F9DkEnergyExport440.P_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H9C + offsetFromF9_to_F10)
        F9DkEnergyExport440.Qi_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H164 + offsetFromF9_to_F10)
        F9DkEnergyExport440.Qi_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H168 + offsetFromF9_to_F10)
        F9DkEnergyExport440.Qi_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H16C + offsetFromF9_to_F10)
        F9DkEnergyExport440.Qc_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H234 + offsetFromF9_to_F10)
        F9DkEnergyExport440.Qc_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H238 + offsetFromF9_to_F10)
        F9DkEnergyExport440.Qc_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H23C + offsetFromF9_to_F10)


        ' Feeder 10 starts &H10 after feeder 9, and every index in the group moves by that same
        ' &H10.
        F10DkEnergyImport440.P_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HA4)
        F10DkEnergyImport440.P_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HA8)
        F10DkEnergyImport440.P_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HAC)
        F10DkEnergyImport440.Qi_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H174)
        F10DkEnergyImport440.Qi_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H178)
        F10DkEnergyImport440.Qi_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H17C)
        F10DkEnergyImport440.Qc_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H244)
        F10DkEnergyImport440.Qc_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H248)
        F10DkEnergyImport440.Qc_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H24C)

        F10DkEnergyExport440.P_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HA4 + offsetFromF9_to_F10)
        F10DkEnergyExport440.P_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HA8 + offsetFromF9_to_F10)
        F10DkEnergyExport440.P_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HAC + offsetFromF9_to_F10)
        F10DkEnergyExport440.Qi_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H174 + offsetFromF9_to_F10)
        F10DkEnergyExport440.Qi_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H178 + offsetFromF9_to_F10)
        F10DkEnergyExport440.Qi_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H17C + offsetFromF9_to_F10)
        F10DkEnergyExport440.Qc_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H244 + offsetFromF9_to_F10)
        F10DkEnergyExport440.Qc_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H248 + offsetFromF9_to_F10)
        F10DkEnergyExport440.Qc_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H24C + offsetFromF9_to_F10)



        F11DkEnergyImport440.P_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HB4)
        F11DkEnergyImport440.P_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HB8)
        F11DkEnergyImport440.P_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HBC)
        F11DkEnergyImport440.Qi_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H184)
        F11DkEnergyImport440.Qi_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H188)
        F11DkEnergyImport440.Qi_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H18C)
        F11DkEnergyImport440.Qc_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H254)
        F11DkEnergyImport440.Qc_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H258)
        F11DkEnergyImport440.Qc_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H25C)

        F11DkEnergyExport440.P_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HB4 + offsetFromF9_to_F10)
        F11DkEnergyExport440.P_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HB8 + offsetFromF9_to_F10)
        F11DkEnergyExport440.P_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HBC + offsetFromF9_to_F10)
        F11DkEnergyExport440.Qi_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H184 + offsetFromF9_to_F10)
        F11DkEnergyExport440.Qi_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H188 + offsetFromF9_to_F10)
        F11DkEnergyExport440.Qi_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H18C + offsetFromF9_to_F10)
        F11DkEnergyExport440.Qc_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H254 + offsetFromF9_to_F10)
        F11DkEnergyExport440.Qc_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H258 + offsetFromF9_to_F10)
        F11DkEnergyExport440.Qc_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H25C + offsetFromF9_to_F10)

        F12DkEnergyImport440.P_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HC4)
        F12DkEnergyImport440.P_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HC8)
        F12DkEnergyImport440.P_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HCC)
        F12DkEnergyImport440.Qi_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H194)
        F12DkEnergyImport440.Qi_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H198)
        F12DkEnergyImport440.Qi_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H19C)
        F12DkEnergyImport440.Qc_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H264)
        F12DkEnergyImport440.Qc_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H268)
        F12DkEnergyImport440.Qc_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H26C)

        F12DkEnergyExport440.P_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HC4 + offsetFromF9_to_F10)
        F12DkEnergyExport440.P_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HC8 + offsetFromF9_to_F10)
        F12DkEnergyExport440.P_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &HCC + offsetFromF9_to_F10)
        F12DkEnergyExport440.Qi_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H194 + offsetFromF9_to_F10)
        F12DkEnergyExport440.Qi_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H198 + offsetFromF9_to_F10)
        F12DkEnergyExport440.Qi_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H19C + offsetFromF9_to_F10)
        F12DkEnergyExport440.Qc_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H264 + offsetFromF9_to_F10)
        F12DkEnergyExport440.Qc_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H268 + offsetFromF9_to_F10)
        F12DkEnergyExport440.Qc_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, &H26C + offsetFromF9_to_F10)

    End Sub
    ''' <summary>
    ''' Turns each set bit of the alarm registers into one line of text in Lbl_Alarm_Val_Alarm.
    ''' </summary>
    Private Sub Read_Alarms()
        ' Cleared first so entries the read does not fill decode as no alarm.
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' One block of &H10 registers, in the count-then-blocks order the energy read also uses.
        SetMBVars(&H4214, &H10, &H1)
        Dim state As Integer = Glb_ReadHoldingRegister()
        ' On a failed read the label is left untouched and keeps the previous alarm text.
        If state = 1 Then
            Lbl_Alarm_Val_Alarm.Text = ""
            ' Walks the whole buffer; bit b of word w maps to alarm w × 16 + b, e.g. word 1
            ' holding &H0004 gives alarm 18.
            For index_w As Integer = 0 To MBRdRegBuf.Length - 1
                Dim wrd As Integer = MBRdRegBuf(index_w)
                Dim alarmIndex As Integer
                For BitMask As Integer = 0 To 15
                    Dim bitExtracted As Integer = wrd And (1 << BitMask)
                    If bitExtracted <> 0 Then
                        alarmIndex = index_w * 16 + BitMask
                        ' Set bits with no entry in str440_Alarms are dropped rather than raising
                        ' an index error.
                        If alarmIndex < str440_Alarms.Length Then
                            Lbl_Alarm_Val_Alarm.Text &= str440_Alarms(alarmIndex) & vbCrLf
                        End If
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reads the energy block from MBRegAddr_DKM440.Energy: 21 blocks of 64 registers, enough for
    ''' the last export counter Read_F9F10F11F12_EnergyVal reads (&amp;H52B). Each counter spans four
    ''' registers; a panel's P counters start at &amp;H4 + &amp;H10 per feeder (Main first), its Qi
    ''' counters &amp;HD0 and its Qc counters &amp;H1A0 after them, the export counters &amp;H2BC after
    ''' the import ones.
    ''' </summary>
    Private Sub Read_Energy1Values()
        ' Clearing first means any counter the read does not fill decodes as zero.
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        MBVariable.SetMBVars(MBRegAddr_DKM440.Energy, &H40, 21)
        If MBVariable.Glb_ReadHoldingRegister() = 1 Then
            ' Only 4, 8 and 12 are handled; any other count still performs the read but leaves
            ' every energy panel unchanged. Each larger count adds one group, so Main and feeders
            ' 1 to 4 are decoded whenever anything is.
            Select Case activeFiderCount
                Case 4
                    Read_MainF1F2F3F4_EnergyVal()
                Case 8
                    Read_MainF1F2F3F4_EnergyVal()
                    Read_F5F6F7F8_EnergyVal()
                Case 12
                    Read_MainF1F2F3F4_EnergyVal()
                    Read_F5F6F7F8_EnergyVal()
                    Read_F9F10F11F12_EnergyVal()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Base index is &amp;H4 + &amp;H10 per position with Main at position 0, so feeder n starts at
    ''' &amp;H4 + &amp;H10 × n, e.g. feeder 3 at &amp;H34.
    ''' </summary>
    Private Sub Read_MainF1F2F3F4_EnergyVal()
        Read_EnergyVal(MainDkEnergyImport440, MainDkEnergyExport440, &H4)
        Read_EnergyVal(F1DkEnergyImport440, F1DkEnergyExport440, &H14)
        Read_EnergyVal(F2DkEnergyImport440, F2DkEnergyExport440, &H24)
        Read_EnergyVal(F3DkEnergyImport440, F3DkEnergyExport440, &H34)
        Read_EnergyVal(F4DkEnergyImport440, F4DkEnergyExport440, &H44)
    End Sub

    ''' <summary>
    ''' Continues the same &amp;H10 step, feeder 5 at &amp;H4 + &amp;H50 = &amp;H54.
    ''' </summary>
    Private Sub Read_F5F6F7F8_EnergyVal()
        Read_EnergyVal(F5DkEnergyImport440, F5DkEnergyExport440, &H54)
        Read_EnergyVal(F6DkEnergyImport440, F6DkEnergyExport440, &H64)
        Read_EnergyVal(F7DkEnergyImport440, F7DkEnergyExport440, &H74)
        Read_EnergyVal(F8DkEnergyImport440, F8DkEnergyExport440, &H84)
    End Sub

    ''' <summary>
    ''' Fills an import and an export panel for one feeder from the energy block already in
    ''' MBRdRegBuf, starting at its P_L1 index.
    ''' </summary>
    Private Sub Read_EnergyVal(ByVal import As DK_Energy_440, ByVal export As DK_Energy_440, ByVal indx As Integer)
        ' The first pass reads import values from indx; the &H2BC added at the end of the pass
        ' moves the second pass onto the export counters.
        For Each tmpEnergy As DK_Energy_440 In {import, export}
            tmpEnergy.P_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, indx)
            tmpEnergy.P_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, indx + 4)
            tmpEnergy.P_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, indx + 8)
            ' For Main, Qi_L1 is at &H4 + &HD0 = &HD4.
            tmpEnergy.Qi_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, indx + &HD0)
            tmpEnergy.Qi_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, indx + &HD4)
            tmpEnergy.Qi_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, indx + &HD8)
            ' For Main, Qc_L1 is at &H4 + &H1A0 = &H1A4.
            tmpEnergy.Qc_L1 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, indx + &H1A0)
            tmpEnergy.Qc_L2 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, indx + &H1A4)
            tmpEnergy.Qc_L3 = Convert_MBUint32toUint64(MBVariable.MBRdRegBuf, indx + &H1A8)
            indx += &H2BC
        Next
    End Sub

    ''' <summary>
    ''' Three floats (L1 to L3, two registers each, as the measurements) for each panel in turn: the
    ''' Main voltage THD, the Main current THD, then the current THD of feeders 1 to 12. Panels the
    ''' feeder count did not create are skipped.
    ''' </summary>
    Private Sub Read_THD()
        ' Array order fixes the register position: panel p takes registers 6p to 6p + 5, so this
        ' order must match the device layout.
        Dim thdPanels() As DK_THD_440 = {MainDkFiderTHDV440, MainDkFiderTHDI440, F1DkFiderTHDI440, F2DkFiderTHDI440, F3DkFiderTHDI440, F4DkFiderTHDI440,
                                         F5DkFiderTHDI440, F6DkFiderTHDI440, F7DkFiderTHDI440, F8DkFiderTHDI440, F9DkFiderTHDI440, F10DkFiderTHDI440, F11DkFiderTHDI440, F12DkFiderTHDI440}
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        ' 14 panels × 6 = 84 registers, requested as one block.
        MBVariable.SetMBVars(MBRegAddr_DKM440.THDAddr, 6 * thdPanels.Length, 1)
        If MBVariable.Glb_ReadHoldingRegister() = 1 Then
            For p As Integer = 0 To thdPanels.Length - 1
                ' A panel that was not created still owns its six registers, which keeps the
                ' offsets of later panels fixed.
                If thdPanels(p) IsNot Nothing Then
                    ' For example F1DkFiderTHDI440 is p = 2, so its L1 float comes from registers
                    ' 12 and 13, the first taken as the high word.
                    thdPanels(p).getvalL1 = Convert_MBUint32FloatBigEndian(MBVariable.MBRdRegBuf(6 * p), MBVariable.MBRdRegBuf(6 * p + 1))
                    thdPanels(p).getvalL2 = Convert_MBUint32FloatBigEndian(MBVariable.MBRdRegBuf(6 * p + 2), MBVariable.MBRdRegBuf(6 * p + 3))
                    thdPanels(p).getvalL3 = Convert_MBUint32FloatBigEndian(MBVariable.MBRdRegBuf(6 * p + 4), MBVariable.MBRdRegBuf(6 * p + 5))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' One register for each harmonic order 2 to 41 (lstHarmonics) and line: L1 at 0 to 39, L2 at 40
    ''' to 79, L3 at 80 to 119, in tenths.
    ''' </summary>
    Private Sub Read_CurrentHarmonics()
        ' Cleared first so orders beyond the read decode as zero.
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        ' The request size follows lstHarmonics.Count, so with 40 orders it asks for 120
        ' registers.
        MBVariable.SetMBVars(MBRegAddr_DKM440.CurrentHarmonics, 3 * lstHarmonics.Count, 1)
        If MBVariable.Glb_ReadHoldingRegister() = 1 Then
            For k As Integer = 0 To lstHarmonics.Count - 1
                ' Raw register values are stored; with 40 entries, order 2 uses register 0 for L1,
                ' 40 for L2 and 80 for L3.
                lstHarmonics(k).getVal_I1 = MBVariable.MBRdRegBuf(k)
                lstHarmonics(k).getVal_I2 = MBVariable.MBRdRegBuf(lstHarmonics.Count + k)
                lstHarmonics(k).getVal_I3 = MBVariable.MBRdRegBuf(2 * lstHarmonics.Count + k)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The same layout as the current harmonics, from MBRegAddr_DKM440.VoltageHarmonics.
    ''' </summary>
    Private Sub Read_VoltageHarmonics()
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        ' Same sizing rule as the current harmonics read.
        MBVariable.SetMBVars(MBRegAddr_DKM440.VoltageHarmonics, 3 * lstHarmonics.Count, 1)
        If MBVariable.Glb_ReadHoldingRegister() = 1 Then
            For k As Integer = 0 To lstHarmonics.Count - 1
                ' Raw values, indexed exactly as in Read_CurrentHarmonics.
                lstHarmonics(k).getVal_V1 = MBVariable.MBRdRegBuf(k)
                lstHarmonics(k).getVal_V2 = MBVariable.MBRdRegBuf(lstHarmonics.Count + k)
                lstHarmonics(k).getVal_V3 = MBVariable.MBRdRegBuf(2 * lstHarmonics.Count + k)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Eleven floats (two registers each, as the measurements) for each panel, Main then feeders 1
    ''' to 12, 22 registers apart: voltage L1 to L3, current L1 to L3, power factor L1 to L3, P, Q.
    ''' </summary>
    Private Sub Read_MaxAvgValues()
        ' Position in this array is the panel index p behind the 22 × p register offset.
        Dim maxAvgPanels() As DK_MaximumAverageValues_440 = {MainDkMaxAvgVal440, F1DkMaxAvgVal440, F2DkMaxAvgVal440, F3DkMaxAvgVal440, F4DkMaxAvgVal440, F5DkMaxAvgVal440, F6DkMaxAvgVal440,
                                                              F7DkMaxAvgVal440, F8DkMaxAvgVal440, F9DkMaxAvgVal440, F10DkMaxAvgVal440, F11DkMaxAvgVal440, F12DkMaxAvgVal440}
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        ' Five blocks of 64 give 320 registers, covering the 13 × 22 = 286 the panels use.
        MBVariable.SetMBVars(MBRegAddr_DKM440.MaxAvgVal, &H40, 5)
        If MBVariable.Glb_ReadHoldingRegister() = 1 Then
            For p As Integer = 0 To maxAvgPanels.Length - 1
                If maxAvgPanels(p) IsNot Nothing Then
                    ' vals(10) declares eleven elements, indices 0 to 10, one per float.
                    Dim vals(10) As Single
                    For v As Integer = 0 To 10
                        ' Value v of panel p sits at 22p + 2v, e.g. Q of feeder 2 (p = 2, v = 10)
                        ' is registers 64 and 65.
                        vals(v) = Convert_MBUint32FloatBigEndian(MBVariable.MBRdRegBuf(22 * p + 2 * v), MBVariable.MBRdRegBuf(22 * p + 2 * v + 1))
                    Next
                    With maxAvgPanels(p)
                        .getVaL1 = vals(0) : .getVaL2 = vals(1) : .getVaL3 = vals(2)
                        .getIaL1 = vals(3) : .getIaL2 = vals(4) : .getIaL3 = vals(5)
                        .getPfL1 = vals(6) : .getPfL2 = vals(7) : .getPfL3 = vals(8)
                        .getPa = vals(9)
                        .getQa = vals(10)
                    End With
                End If
            Next
        End If
    End Sub

    Private Sub Tmr_Scada_Tick(sender As Object, e As EventArgs) Handles Tmr_Scada.Tick
        Dim Tmr_state As Boolean = Tmr_Scada.Enabled
        ' Disabled while the jobs run and then set back to the value read at entry, so any change
        ' a job makes to Tmr_Scada.Enabled is overridden when the tick ends.
        Tmr_Scada.Enabled = False

        Call ApplicationJobList()

        Tmr_Scada.Enabled = Tmr_state
    End Sub

    ''' <summary>
    ''' Runs every job not flagged for removal, then updates run counts and removes finished or
    ''' flagged jobs, once per timer tick.
    ''' </summary>
    Private Sub ApplicationJobList()

        Dim list_for_remove As IList(Of Integer) = New List(Of Integer)

        If JobList.Count > 0 Then
            For i As Integer = 0 To JobList.Count - 1


                ' Jobs flagged by RemoveJob are skipped here and dropped in the removal pass
                ' below.
                If (JobList(i).RemoveFlag = False) Then
                    ' Only ID 1 has work; IDs 2, 3, 4, 6 and any unlisted ID do nothing but still
                    ' take part in run counting.
                    Select Case JobList(i).ID
                        Case 2

                        Case 1
                            ' Each reader does its own Modbus read into the shared MBRdRegBuf and
                            ' decodes it before returning, so they must run one after another as
                            ' listed.
                            Read_Measurments()
                            Read_THD()
                            Read_CurrentHarmonics()
                            Read_VoltageHarmonics()
                            Read_MaxAvgValues()
                            Read_Energy1Values()
                            Read_Alarms()
                        Case 3

                        Case 4

                        Case 6

                    End Select
                End If
            Next

            'check for remove jobs
            For i As Integer = JobList.Count - 1 To 0 Step -1
                ' Scanning from the end makes list_for_remove descending, so each RemoveAt below
                ' leaves the pending lower indexes valid. A one-shot job added with runCount 3
                ' goes to 2, then 1, and on its third tick RunCount - 1 = 0 removes it, so it runs
                ' three times.
                If JobList(i).RunAlways = False And JobList(i).RunCount - 1 = 0 Then
                    list_for_remove.Add(i)
                ElseIf JobList(i).RemoveFlag Then
                    list_for_remove.Add(i)
                Else
                    ' Jobs with RunAlways set also land here and keep counting down each tick.
                    JobList(i).RunCount -= 1
                End If
            Next

            For Each index As Integer In list_for_remove
                JobList.RemoveAt(index)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Only flags the first job with this ID; it leaves JobList at the end of the next
    ''' ApplicationJobList pass, and an AddJob for the same ID before then clears the flag and keeps
    ''' it.
    ''' </summary>
    Private Sub RemoveJob(Job As Integer)
        For Each j As JobToDo In JobList
            If j.ID = Job Then
                j.RemoveFlag = True
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' A new ID gets the given count and mode; an existing job with that ID only has RemoveFlag
    ''' cleared, so its RunCount and RunAlways are not reset and no duplicate ID is added.
    ''' </summary>
    Private Sub AddJob(Job As Integer, runCount As Integer, runAlways As Boolean)
        Dim isJobAdded As JobToDo = Check_IsJobAddedBefore(Job)
        If isJobAdded Is Nothing Then
            Dim j As New JobToDo
            j.ID = Job
            j.RunCount = runCount
            j.RunAlways = runAlways
            JobList.Add(j)
        Else
            isJobAdded.RemoveFlag = False
        End If

    End Sub


    'function search for jobID in JobList
    Private Function Check_IsJobAddedBefore(jobID As Integer) As JobToDo
        ' Returns the first job with the ID, including one already flagged for removal, or Nothing
        ' when none matches.
        If JobList.Count > 0 Then
            For Each j As JobToDo In JobList
                If j.ID = jobID Then
                    Return j
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Clears low bits of Value as set by Dont_Wr, scales by a power of ten from Dot_Pos and
    ''' appends unit, e.g. Value 1237, Dont_Wr 2, Dot_Pos 2 gives 1237 And Not 3 = 1236, then 12.36
    ''' before formatting.
    ''' </summary>
    Private Function Convert_CalcTypeWithArgs(Value As Integer, unit As String, Dot_Pos As Integer, Dont_Wr As Integer, afterPointNumbers As Integer) As String
        Dim retStr As String = ""
        Dim dValue As Double
        Dim newVal As Integer
        ' Dont_Wr 1 to 4 zero the lowest 1 to 4 bits; any other value leaves Value unchanged.
        Select Case Dont_Wr
            Case 1
                newVal = Value And Not 1
            Case 2
                newVal = Value And Not 3
            Case 3
                newVal = Value And Not 7
            Case 4
                newVal = Value And Not 15
            Case Else
                newVal = Value
        End Select


        ' A Dot_Pos outside 0 to 4 leaves dValue at its default of 0.
        Select Case Dot_Pos
            Case 0
                dValue = newVal
            Case 1
                dValue = newVal / 10
            Case 2
                dValue = newVal / 100
            Case 3
                dValue = newVal / 1000
            Case 4
                dValue = newVal / 10000
        End Select

        Select Case 3
            Case 0
                retStr = dValue.ToString & unit
            Case 1
                retStr = dValue.ToString("0.0") & unit
            Case 2
                retStr = dValue.ToString("0.00") & unit
            Case 3
                retStr = dValue.ToString("0.000") & unit
            Case Else
                retStr = dValue.ToString() & unit
        End Select
        Return retStr
    End Function

    ''' <summary>
    ''' Lists the positions of set bits from lowest up in the leading slots and fills the rest with
    ''' &amp;HFF, e.g. &amp;H12 gives {1, 4, &amp;HFF, ...}; zero gives all &amp;HFF.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(val As UInteger) As Integer()
        Dim BitIdx(31) As Integer
        Dim index As Integer = 0
        Dim i As Integer

        For i = 0 To 31
            ' &HFF marks an empty slot, since no bit position reaches it.
            BitIdx(i) = &HFF
        Next

        index = 0
        Dim mask As UInteger = 1
        For i = 0 To 31
            mask = 1UI << i
            If (val And mask) > 0 Then
                BitIdx(index) = i
                index += 1
            End If
        Next
        Return BitIdx
    End Function

    ''' <summary>
    ''' Same listing for a 16-bit value into a 16-slot array.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(val As UShort) As Integer()
        Dim BitIdx(15) As Integer
        Dim index As Integer = 0
        Dim i As Integer

        For i = 0 To 15
            BitIdx(i) = &HFF
        Next

        index = 0
        Dim mask As UShort = 1
        For i = 0 To 15
            ' The shift is done as Integer and narrowed to UShort, which fits for i up to 15.
            mask = 1 << i
            If (val And mask) > 0 Then
                BitIdx(index) = i
                index += 1
            End If
        Next
        Return BitIdx
    End Function
    ''' <summary>
    ''' Returns the lowest set bit, e.g. &amp;H18 gives 3; zero gives -1.
    ''' </summary>
    Private Function Convert_BitmapIndex(val As UInteger) As Integer
        Dim mask As UInteger = 1
        For i As Integer = 0 To 31
            mask = 1UI << i
            If (val And mask) > 0 Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Two's-complement reinterpretation, e.g. &amp;HFFFE becomes -2 and &amp;H7FFF stays 32767.
    ''' </summary>
    Private Function Convert_Uint16ToInt16(val As UInt16) As Int16
        Dim signVal As Integer

        If val > &H7FFF Then
            signVal = val - &H10000
        Else
            signVal = val
        End If

        Return CType(signVal, Int16)
    End Function
    ''' <summary>
    ''' Values above Integer.MaxValue drop by 2^32, e.g. &amp;HFFFFFFFF gives -1; the subtraction is
    ''' done in Long so it cannot overflow.
    ''' </summary>
    Private Function Convert_Uint32ToInt32(val As UInt32) As Int32
        Dim signVal As Integer

        If val > Integer.MaxValue Then
            signVal = CType(CLng(val) - &H100000000L, Integer)
        Else
            signVal = CType(val, Integer)
        End If

        Return signVal
    End Function

    ''' <summary>
    ''' val2 is the high byte, e.g. (&amp;H34, &amp;H12) gives &amp;H1234.
    ''' </summary>
    Private Function BytesToUshort(val1 As Byte, val2 As Byte) As UInt16
        Dim val As UInt16 = CUShort(val2) << 8 Or val1
        Return val
    End Function

    ''' <summary>
    ''' Same byte order into an Int32, so the result lies between 0 and 65535.
    ''' </summary>
    Private Function bytesToInt(val1 As Byte, val2 As Byte) As Int32
        Dim val As Int32 = CInt(val2) << 8 Or val1
        Return val
    End Function

    ''' <summary>
    ''' Low byte first and bytes above the lowest two are dropped, e.g. &amp;H1234 gives {&amp;H34,
    ''' &amp;H12}; the masks keep Convert.ToByte in range.
    ''' </summary>
    Private Function IntToByte(val As Int32) As Byte()
        Dim arBytes(1) As Byte
        arBytes(0) = Convert.ToByte(val And &HFF)
        arBytes(1) = Convert.ToByte(((val >> &H8) And &HFF))
        Return arBytes
    End Function
    ''' <summary>
    ''' HL above zero picks the high byte of the register, otherwise the low byte.
    ''' </summary>
    Private Function Convert_MBUshortToUint8(ByRef rdReg() As UInt16, indx As Integer, HL As Integer) As Byte
        If HL > 0 Then
            Return ((rdReg(indx) >> 8) And &HFF)
        Else
            Return rdReg(indx) And &HFF
        End If
    End Function

    ''' <summary>
    ''' rdReg(indx) is the low half and rdReg(indx + 1) the high half, e.g. {&amp;H5678, &amp;H1234}
    ''' gives &amp;H12345678.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, indx As Integer) As UInt32
        Dim tmpH As UInt32
        Dim tmpL As UInt32
        Dim tmp32 As UInt32

        tmpH = Convert.ToUInt32(rdReg(indx + 1)) << 16
        tmpL = Convert.ToUInt32(rdReg(indx))
        tmp32 = tmpH Or tmpL
        Return tmp32
    End Function
    ''' <summary>
    ''' Same packing from two separate words, low one first.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ValLow As UInt16, ValHigh As UInt16) As UInt32
        Dim tmpH As UInt32
        Dim tmpL As UInt32
        Dim tmp32 As UInt32

        tmpH = Convert.ToUInt32(ValHigh) << 16
        tmpL = Convert.ToUInt32(ValLow)
        tmp32 = tmpH Or tmpL
        Return tmp32
    End Function
    ''' <summary>
    ''' Packs as Convert_MBUshortToUint32 with rdReg(indx) low, then reinterprets as signed, e.g.
    ''' {&amp;HFFFF, &amp;HFFFF} gives -1.
    ''' </summary>
    Private Function Convert_MBUshortToInt32(ByRef rdReg() As UInt16, indx As Integer) As Int32
        Dim tmpH As UInt32
        Dim tmpL As UInt32
        Dim tmp32 As UInt32
        Dim s32 As Int32

        tmpH = Convert.ToUInt32(rdReg(indx + 1)) << 16
        tmpL = Convert.ToUInt32(rdReg(indx))
        tmp32 = tmpH Or tmpL
        If tmp32 > Integer.MaxValue Then
            s32 = CInt(CLng(tmp32) - &H100000000L)
        Else
            s32 = tmp32
        End If
        Return s32
    End Function
    ''' <summary>
    ''' Signed value of one register, returned widened to Int32, e.g. &amp;H8000 gives -32768.
    ''' </summary>
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, indx As Integer) As Int32
        Dim tmp16 As UInt16
        Dim signVal As Integer
        tmp16 = rdReg(indx)

        If tmp16 > &H7FFF Then
            signVal = tmp16 - &H10000
        Else
            signVal = tmp16
        End If

        Return signVal
    End Function
    ''' <summary>
    ''' Extracts lenght bits starting at bit start, e.g. Val &amp;HB4, start 2, lenght 3 builds mask
    ''' &amp;H1C, &amp;HB4 And &amp;H1C = &amp;H14, shifted right by 2 gives 5.
    ''' </summary>
    Private Function Get_MaskedValue(Val As UInteger, start As Integer, lenght As Integer) As Object
        Dim mval As UInteger = 0
        Dim rzision As UInteger = &H1
        For j As Integer = start To (start + lenght - 1)
            mval = mval Or (rzision << j)
        Next
        Return (Val And mval) >> start
    End Function
    ''' <summary>
    ''' First argument is the low word; the 32 bits are reinterpreted as an IEEE single through
    ''' BitConverter, which uses machine byte order in both directions.
    ''' </summary>
    Private Function Convert_MBUint32FloatLittleEndian(ValLow As UInt16, ValHigh As UInt16) As Single
        Dim u_32 As UInt32
        u_32 = Convert_MBUshortToUint32(ValLow, ValHigh)
        Dim data As Byte() = BitConverter.GetBytes(u_32)
        Dim r_float As Single = BitConverter.ToSingle(data, 0)
        Return r_float
    End Function
    ''' <summary>
    ''' Arguments are passed on swapped, so the first register becomes the high word, e.g.
    ''' &amp;H3F80 then &amp;H0000 gives &amp;H3F800000, which is 1.0.
    ''' </summary>
    Private Function Convert_MBUint32FloatBigEndian(ValLow As UInt16, ValHigh As UInt16) As Single
        Dim u_32 As UInt32
        u_32 = Convert_MBUshortToUint32(ValHigh, ValLow)
        Dim data As Byte() = BitConverter.GetBytes(u_32)
        Dim r_float As Single = BitConverter.ToSingle(data, 0)
        Return r_float
    End Function
    ''' <summary>
    ''' Four registers, least significant first: rdReg(indx) and indx + 1 form the low 32 bits, indx
    ''' + 2 and indx + 3 the high 32, e.g. {1, 0, 2, 0} gives 2 × 2^32 + 1 = 8589934593; indx + 3
    ''' must lie inside the buffer.
    ''' </summary>
    Private Function Convert_MBUint32toUint64(ByRef rdReg() As UInt16, indx As Integer) As UInt64
        Dim u_32_H As UInt32
        Dim u_32_L As UInt32
        Dim u_64 As UInt64
        Dim b64() As Byte

        u_32_H = Convert_MBUshortToUint32(rdReg(indx + 2), rdReg(indx + 3))
        u_32_L = Convert_MBUshortToUint32(rdReg(indx), rdReg(indx + 1))
        u_64 = (CULng(u_32_H) << 32) Or (u_32_L)
        b64 = BitConverter.GetBytes(u_64)
        u_64 = BitConverter.ToUInt64(b64, 0)
        Return u_64
    End Function

    Private Sub Btn_WrToFile_Click(sender As Object, e As EventArgs) Handles Btn_WrToFile.Click

        ' GUI values are written into the parameter data and converted before the dialog opens,
        ' which also happens if the dialog is then cancelled.
        UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
        ConvertParametersToInt()

        Dim saveFileDialog As New SaveFileDialog()
        With saveFileDialog
            .Title = "Parameters Save To File"
            .AddExtension = True
            .Filter = "Parameters File (*.prm)|*.prm"
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            Dim dateSave As DateTime = Now
            ' The default name holds the device type as four hex digits, the slave address padded
            ' to three digits (7 becomes ID007) and the save time.
            .FileName = "Parameters_" & DevTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", dateSave, dateSave)
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' PrmtrsSaveToPrm shows its own error box, so only success is reported here.
                If PrmtrsSaveToPrm(.FileName, MBWrRegBuf) Then
                    MsgBox("Write OK!", MsgBoxStyle.Information, "Parameters Save To File")
                End If

                ' The folder is remembered whenever the dialog returned OK, whether or not the
                ' write succeeded.
                Dim fi As New FileInfo(.FileName)
                My.Settings.CnfgPrmPath = fi.DirectoryName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes three DevTypInfo values, the 2048 DK411_ConfigBuffer entries, then a UInt32 sum of
    ''' all of them; PrmtrsLoadToPrm reads these back as three UInt16 and 2048 bytes, so the element
    ''' types of these arrays fix the file format.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim tmp_u16 As Int32 = 0
        Dim Chk32 As UInt32
        Dim fs As FileStream = Nothing

        Try
            ' FileMode.Create replaces any existing file of that name.
            fs = New FileStream(filename, FileMode.Create, FileAccess.Write)
            Dim file As New BinaryWriter(fs)

            For index As Integer = 0 To 2
                tmp_u16 += DevTypInfo(index)
                file.Write(DevTypInfo(index))
            Next
            For index As Integer = 0 To 2047  '2048 bytes Configuration
                tmp_u16 += DK411_ConfigBuffer(index)
                file.Write(DK411_ConfigBuffer(index))
            Next
            ' The checksum is the plain sum of every header and configuration value written above.
            Chk32 = Convert.ToUInt32(tmp_u16 And &HFFFFFFFF)
            file.Write(Chk32)

            ' Closing the writer flushes its buffered bytes before the stream itself is closed.
            file.Close()
            fs.Close()

        Catch ex As Exception
            ' On any failure the stream is closed, the message shown and False returned; a partly
            ' written file can remain on disk.
            If fs IsNot Nothing Then
                Try
                    fs.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Disables the read/write buttons and the menu item while the dialog is open and restores
    ''' their earlier states afterwards; a successful load also enables writing to file and marks
    ''' the device writeable.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(sender As Object, e As EventArgs) Handles Btn_RdFrmFile.Click
        Btn_RdFrmFile.Enabled = False
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Dim a_enabled As Boolean = Btn_RdFrmDev.Enabled
        Dim b_enabled As Boolean = Btn_WrToDev.Enabled
        Dim c_enabled As Boolean = Btn_WrToFile.Enabled
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        Dim openFileDialog As New OpenFileDialog()
        With openFileDialog
            .Title = "Parameter Load File"
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            Dim dateSave As DateTime = Now
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Loads straight into DK411_ConfigBuffer, then refreshes the GUI from it.
                If PrmtrsLoadToPrm(.FileName, DK411_ConfigBuffer) Then
                    UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                    MsgBox("Read OK!", MsgBoxStyle.Information, "Parameter Load File")
                    DeviceIsWriteable = True
                    c_enabled = True
                End If
                Dim fi As New FileInfo(.FileName)
                My.Settings.CnfgPrmPath = fi.DirectoryName
            End If
        End With
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = a_enabled
        Btn_WrToDev.Enabled = b_enabled
        Btn_WrToFile.Enabled = c_enabled
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub
    ''' <summary>
    ''' Reads a file in the layout PrmtrsSaveToPrm writes and accepts it only when the stored sum
    ''' matches and the device type matches; on rejection DevTypInfo is cleared and False returned.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(filename As String, ByRef DataBuf() As Byte) As Boolean
        Dim LoadStatus As Boolean = False
        Dim tmp_u16 As Int32 = 0
        Dim chk32 As UInt32
        Dim s As UInt16 = 0

        Dim fs As FileStream = Nothing
        Try
            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim file As New BinaryReader(fs)
            ' Files shorter than 2052 bytes are rejected before any value is read.
            If (fs.Length >= 2052) Then
                For index As Integer = 0 To 2
                    ' Each header value goes into DevTypInfo and the running sum.
                    s = file.ReadUInt16
                    tmp_u16 += s
                    DevTypInfo(index) = s
                Next

                For index As Integer = 0 To 2047
                    s = file.ReadByte
                    tmp_u16 += s
                    DataBuf(index) = s
                Next

                ' The stored checksum is compared with the recomputed sum, and DevTypInfo(0) must
                ' also equal the fixed value 54336.
                chk32 = file.ReadUInt32
                Dim chck_1 As UInt32 = Convert.ToUInt32(tmp_u16 And &HFFFFFFFF)

                If (chk32 = chck_1 And DevTypInfo(0) = 54336) Then
                    LoadStatus = True
                Else
                    LoadStatus = False
                    ' Clearing DevTypInfo keeps no header from a rejected file.
                    Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                LoadStatus = False
                Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            file.Close()
            fs.Close()
        Catch ex As Exception
            ' A failed open or read, such as a missing file, shows the message, clears DevTypInfo
            ' and returns False.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
            If fs IsNot Nothing Then fs.Close()
            Return False
        End Try
        Return LoadStatus
    End Function

    ''' <summary>
    ''' Asks for confirmation, then calls ResetCounters with fixed arguments and reports success or
    ''' failure in a message box.
    ''' </summary>
    Private Sub Btn_ResetDemanValues_Click(sender As Object, e As EventArgs)
        If MessageBox.Show("This Action will reset Demand values, Are you sure?", "Rainbow Plus",
                          MessageBoxButtons.YesNo) = DialogResult.Yes Then
            If ResetCounters(&H4003, 15, &H56) = True Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' AllLoopEnable is cleared before the form is disposed and the application exits.
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

End Class
End Namespace
