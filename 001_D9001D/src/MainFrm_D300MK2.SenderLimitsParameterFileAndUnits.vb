' Keeps a sound input's limit controls (four up-down boxes and four track bars) within ranges
' taken from the sound table, and labels them with the units that match the input type. It also
' copies checksums into fixed slots of MBWrRegBuf, and saves and loads parameter files made of
' three type-info words, data words and a 32-bit sum of those words. Further code copies the
' connection settings between the form and DevConStatus in both directions and runs the
' page-config and InitSet/InitGet sequences. Bar and Celsius values are converted to Psi and
' Fahrenheit for display.
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Management
Imports System.Convert
Imports System.Math
Imports System.Array

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits Form

    '*************************************************************************
    '****************** Setting Sound Control Min/Max Vals  ******************
    '*************************************************************************

    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer)
        ' Sets the ranges of the four limit controls of sound SndIx (0 to 2). The track bars work
        ' in raw table steps, and the up-down boxes show the same values divided by 10. MinValFnc
        ' must run before MaxValFnc, because MaxValFnc reads SndMinValBuf(SndIx), which is stored
        ' first.
        Try
            Dim MinVal As Integer = 0
            Dim DecMinVal As Decimal = 0
            Dim MaxVal As Integer = 0
            Dim DecMaxVal As Decimal = 0
            Dim TmpMinValSh As Short = MinValFnc(SndTable, SndIx)
            SndMinValBuf(SndIx) = TmpMinValSh
            MinVal = TmpMinValSh               '0=low alrm=warn limit  
            ' Short divided by Integer gives a Double, so a raw -55 becomes -5.5 on the up-down
            ' boxes.
            DecMinVal = CDec(TmpMinValSh / 10)

            Dim TmpMaxValSh As Short = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = TmpMaxValSh
            MaxVal = TmpMaxValSh
            DecMaxVal = CDec(TmpMaxValSh / 10)

            Select Case SndIx
                Case 0
                    ' The maxima are staggered by one step, so LowAlrm can reach at most three
                    ' steps below the top. For example, MaxVal 28 gives HighAlrm 2.8, HighWarn
                    ' 2.7, LowWarn 2.6 and LowAlrm 2.5, which leaves room for LowAlrm < LowWarn <
                    ' HighWarn < HighAlrm.
                    NumUpDwn_HighAlrm_Snd1.Maximum = DecMaxVal
                    NumUpDwn_HighWarn_Snd1.Maximum = DecMaxVal - CDec(0.1)
                    NumUpDwn_LowWarn_Snd1.Maximum = DecMaxVal - CDec(0.2)
                    NumUpDwn_LowAlrm_Snd1.Maximum = DecMaxVal - CDec(0.3)

                    TrckBr_HighAlrm_Snd1.Maximum = MaxVal
                    TrckBr_HighWarn_Snd1.Maximum = MaxVal - 1
                    TrckBr_LowWarn_Snd1.Maximum = MaxVal - 2
                    TrckBr_LowAlrm_Snd1.Maximum = MaxVal - 3

                    ' The minima are staggered the other way, so HighAlrm always starts three
                    ' steps above LowAlrm. The minima are set after the maxima, so they are the
                    ' last values written to each control.
                    NumUpDwn_HighAlrm_Snd1.Minimum = DecMinVal + CDec(0.3)
                    NumUpDwn_HighWarn_Snd1.Minimum = DecMinVal + CDec(0.2)
                    NumUpDwn_LowWarn_Snd1.Minimum = DecMinVal + CDec(0.1)
                    NumUpDwn_LowAlrm_Snd1.Minimum = DecMinVal

                    TrckBr_HighAlrm_Snd1.Minimum = MinVal + 3
                    TrckBr_HighWarn_Snd1.Minimum = MinVal + 2
                    TrckBr_LowWarn_Snd1.Minimum = MinVal + 1
                    TrckBr_LowAlrm_Snd1.Minimum = MinVal

                Case 1
                    NumUpDwn_HighAlrm_Snd2.Maximum = DecMaxVal
                    NumUpDwn_HighWarn_Snd2.Maximum = DecMaxVal - CDec(0.1)
                    NumUpDwn_LowWarn_Snd2.Maximum = DecMaxVal - CDec(0.2)
                    NumUpDwn_LowAlrm_Snd2.Maximum = DecMaxVal - CDec(0.3)

                    TrckBr_HighAlrm_Snd2.Maximum = MaxVal
                    TrckBr_HighWarn_Snd2.Maximum = MaxVal - 1
                    TrckBr_LowWarn_Snd2.Maximum = MaxVal - 2
                    TrckBr_LowAlrm_Snd2.Maximum = MaxVal - 3

                    NumUpDwn_HighAlrm_Snd2.Minimum = DecMinVal + CDec(0.3)
                    NumUpDwn_HighWarn_Snd2.Minimum = DecMinVal + CDec(0.2)
                    NumUpDwn_LowWarn_Snd2.Minimum = DecMinVal + CDec(0.1)
                    NumUpDwn_LowAlrm_Snd2.Minimum = DecMinVal

                    TrckBr_HighAlrm_Snd2.Minimum = MinVal + 3
                    TrckBr_HighWarn_Snd2.Minimum = MinVal + 2
                    TrckBr_LowWarn_Snd2.Minimum = MinVal + 1
                    TrckBr_LowAlrm_Snd2.Minimum = MinVal

                Case 2
                    NumUpDwn_HighAlrm_Snd3.Maximum = DecMaxVal
                    NumUpDwn_HighWarn_Snd3.Maximum = DecMaxVal - CDec(0.1)
                    NumUpDwn_LowWarn_Snd3.Maximum = DecMaxVal - CDec(0.2)
                    NumUpDwn_LowAlrm_Snd3.Maximum = DecMaxVal - CDec(0.3)

                    TrckBr_HighAlrm_Snd3.Maximum = MaxVal
                    TrckBr_HighWarn_Snd3.Maximum = MaxVal - 1
                    TrckBr_LowWarn_Snd3.Maximum = MaxVal - 2
                    TrckBr_LowAlrm_Snd3.Maximum = MaxVal - 3

                    NumUpDwn_HighAlrm_Snd3.Minimum = DecMinVal + CDec(0.3)
                    NumUpDwn_HighWarn_Snd3.Minimum = DecMinVal + CDec(0.2)
                    NumUpDwn_LowWarn_Snd3.Minimum = DecMinVal + CDec(0.1)
                    NumUpDwn_LowAlrm_Snd3.Minimum = DecMinVal

                    TrckBr_HighAlrm_Snd3.Minimum = MinVal + 3
                    TrckBr_HighWarn_Snd3.Minimum = MinVal + 2
                    TrckBr_LowWarn_Snd3.Minimum = MinVal + 1
                    TrckBr_LowAlrm_Snd3.Minimum = MinVal

            End Select
        Catch ex As Exception
            ' Any SndIx other than 0 to 2 still updates SndMinValBuf/SndMaxValBuf but touches no
            ' control. An exception is shown only when MBVariable.EXCEPTION_MSG_PERMISSION is set.
            If (MBVariable.EXCEPTION_MSG_PERMISSION) Then MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the unit pair for sound SndIx by searching SndTyp for the localized type names from
    ''' languageDict. The first match wins, in this order: pressure, temperature, then percentage or
    ''' fuel level.
    ''' </summary>
    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)
        Dim UnitStr1 As String
        Dim UnitStr2 As String
        Try
            '----------------------------------------------------------------
            '------- set to unit according to pres,temp or % -------
            '-------------------------------------------------------------
            If (InStr(SndTyp, languageDict.Item("Pressure")) <> 0) Then
                ' Index 0 of the pair is the base unit (Bar), and index 1 is the converted one
                ' (Psi) shown by the second label.
                UnitStr1 = SetUnitLblStr(0)(0)
                UnitStr2 = SetUnitLblStr(0)(1)
            ElseIf (InStr(SndTyp, languageDict.Item("Temperature")) <> 0) Then
                UnitStr1 = SetUnitLblStr(1)(0)
                UnitStr2 = SetUnitLblStr(1)(1)
            ElseIf ((InStr(SndTyp, languageDict.Item("Percentage")) <> 0) Or (InStr(SndTyp, languageDict.Item("FuelLevel")) <> 0)) Then
                ' Percentage and fuel level share one pair, and its second label is a blank, since
                ' there is no converted unit for them.
                UnitStr1 = SetUnitLblStr(2)(0)
                UnitStr2 = SetUnitLblStr(2)(1)
            Else
                ' A type that matches none of the names shows "---" on both labels.
                UnitStr1 = "---"
                UnitStr2 = "---"
            End If
            Select Case SndIx
                Case 0
                    Lbl_AlrmUnit1_Snd1.Text = UnitStr1
                    Lbl_AlrmUnit2_Snd1.Text = UnitStr2
                Case 1
                    Lbl_AlrmUnit1_Snd2.Text = UnitStr1
                    Lbl_AlrmUnit2_Snd2.Text = UnitStr2
                Case 2
                    Lbl_AlrmUnit1_Snd3.Text = UnitStr1
                    Lbl_AlrmUnit2_Snd3.Text = UnitStr2
            End Select
        Catch ex As Exception
            ' Errors here, including a missing languageDict key, are swallowed without a message.
            If (False) Then MsgBox("MainFrm_D500/SetValLblUnitSndCntrl() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    '********************************************************************
    '************** Set Checksum Registers To Send Buffer  **************
    '********************************************************************

    Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)
        ' Slot 1 of each of 15 consecutive 128-register blocks in MBWrRegBuf receives one
        ' checksum. When Sts is False, the same 15 slots are zeroed instead.
        Try
            If Sts Then
                ' The slot is 1 + 128 × (n − 1) for ChckSumBuf(n). For example, ChckSumBuf(9) goes
                ' to 1 + 128 × 8 = 1025.
                MBWrRegBuf(1) = ChckSumBuf(1)
                MBWrRegBuf(129) = ChckSumBuf(2)
                MBWrRegBuf(257) = ChckSumBuf(3)
                MBWrRegBuf(385) = ChckSumBuf(4)
                MBWrRegBuf(513) = ChckSumBuf(5)
                MBWrRegBuf(641) = ChckSumBuf(6)
                MBWrRegBuf(769) = ChckSumBuf(7)
                MBWrRegBuf(897) = ChckSumBuf(8)
                MBWrRegBuf(1025) = ChckSumBuf(9)
                MBWrRegBuf(1153) = ChckSumBuf(10)
                MBWrRegBuf(1281) = ChckSumBuf(11)
                MBWrRegBuf(1409) = ChckSumBuf(12)
                MBWrRegBuf(1537) = ChckSumBuf(13)
                MBWrRegBuf(1665) = ChckSumBuf(14)
                MBWrRegBuf(1793) = ChckSumBuf(15)
            Else
                MBWrRegBuf(1) = 0
                MBWrRegBuf(129) = 0
                MBWrRegBuf(257) = 0
                MBWrRegBuf(385) = 0
                MBWrRegBuf(513) = 0
                MBWrRegBuf(641) = 0
                MBWrRegBuf(769) = 0
                MBWrRegBuf(897) = 0
                MBWrRegBuf(1025) = 0
                MBWrRegBuf(1153) = 0
                MBWrRegBuf(1281) = 0
                MBWrRegBuf(1409) = 0
                MBWrRegBuf(1537) = 0
                MBWrRegBuf(1665) = 0
                MBWrRegBuf(1793) = 0
            End If
        Catch ex As Exception
            If (False) Then MsgBox("SetWrRegBufChckSum() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    '**************************************************************************
    '**************************************************************************
    '*********** Get All Parameters MP - PC And Write To File  ***********
    '**************************************************************************
    '**************************************************************************

    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        ' Reads a parameter file in this layout: three UInt16 type-info words into PrmTypInfo,
        ' then data words into DataBuf, then a UInt32 checksum. The checksum must equal the plain
        ' sum of all words read before it. Returns True only when the checksum matches.
        Dim RetSts As Boolean = False
        Dim LdFileLnth As Integer = 0
        Dim readstream As FileStream = Nothing
        Try
            readstream = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim readBinStream As New BinaryReader(readstream)
            Dim ChckSumVal As Integer = 0
            Dim RdShVal As UInt16 = 0
            Dim Ix As Integer = 0
            ' getPrmFileLength turns the byte length of the file into the number of data bytes to
            ' read. Those bytes are read as words and stored from DataBuf(0).
            LdFileLnth = getPrmFileLength(readstream.Length)    'init rd file lnth with current file lnth
            ' Files shorter than 3844 bytes are rejected before anything is read.
            If readstream.Length >= 3844 Then
                For Ix = 0 To 2
                    RdShVal = readBinStream.ReadUInt16
                    ' The type-info words count toward the checksum as well as the data words.
                    ChckSumVal += RdShVal
                    PrmTypInfo(Ix) = RdShVal
                Next Ix
                ' The limit is converted to Integer for the loop. A length of 4096 reads words 0
                ' to 2047, and DataBuf must hold that many, or the read throws and goes to the
                ' Catch.
                For Ix = 0 To LdFileLnth / 2 - 1
                    RdShVal = readBinStream.ReadUInt16
                    ChckSumVal += RdShVal
                    DataBuf(Ix) = RdShVal
                Next Ix
                '------- Read CRC Checksum -------
                If readBinStream.ReadUInt32 = Convert.ToUInt32(ChckSumVal And &HFFFFFFFF) Then
                    '----- file is correct
                    RetSts = True
                Else
                    '------ file is corrupt ----
                    RetSts = False
                    '------ Clear All Values + Type Info ----
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    ' On a bad checksum only PrmTypInfo is cleared, so DataBuf keeps the words
                    ' that were read.
                    MsgBox(languageDict.Item("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                '----- file is too short
                RetSts = False
                '------ Clear All Values + Type Info ----
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict.Item("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            End If
            ' A file that ends early raises an EndOfStreamException while reading, which lands in
            ' the Catch instead of this path.
            readBinStream.Close()
            readstream.Close()
        Catch ex As Exception
            ' On any exception the message is shown, PrmTypInfo is cleared and the stream is
            ' closed before returning False.
            MsgBox(languageDict.Item("ParametersLoadFromFile") & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            '------ Clear All Values + Type Info ----
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If readstream IsNot Nothing Then readstream.Close()
            Return False
        End Try
        Return RetSts
    End Function

    ' writefile parameters with typeinfo from file - mp parameter buffer
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        ' Writes the same layout that PrmtrsLoadToPrm reads: the PrmTypInfo words, the data words,
        ' then the UInt32 sum of all of them.
        Dim Savestream As FileStream = Nothing
        Try
            ' FileMode.Create replaces an existing file, so a failed save can leave it truncated.
            Savestream = New FileStream(filename, FileMode.Create, FileAccess.Write)
            Dim SaveBinStream As New BinaryWriter(Savestream)
            Dim ChckSumVal As Integer = 0
            Dim Ix As Integer = 0
            ' The type-info words are added to the checksum first, as the loader does.
            For Ix = 0 To 2
                ChckSumVal += PrmTypInfo(Ix)
                SaveBinStream.Write(PrmTypInfo(Ix))
            Next Ix
            ' This always writes 2048 words, whatever DataBuf's length. A shorter buffer throws,
            ' and the method closes the file and returns False after the message.
            For Ix = 0 To 2048 - 1          ' 2048 is max buff size
                ChckSumVal += DataBuf(Ix)
                SaveBinStream.Write(DataBuf(Ix))
            Next Ix
            ' All words are unsigned and there are about 2051 of them, so the Integer sum stays
            ' positive and fits. The &HFFFFFFFF literal is Integer -1, so the And keeps every bit.
            SaveBinStream.Write(Convert.ToUInt32(ChckSumVal And &HFFFFFFFF))
            SaveBinStream.Close()
            Savestream.Close()
        Catch ex As Exception
            If Savestream IsNot Nothing Then Savestream.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Runs the page readers and then the InitGet routines in a fixed order. The first call that
    ''' throws ends the sequence silently, and the calls after it are skipped.
    ''' </summary>
    Private Sub GetAllPageCnfgData()
        Try
            '--- get all page data ---
            GetPageModuleConfig()
            GetPageGensConfig()
            GetPageMainsConfig()
            GetPageEngineConfig()
            GetPageCommConfig()
            GetPageStdInConfig()
            GetPageExtInConfig()
            GetPageStdOutConfig()
            GetPageExtOutConfig()
            GetPageSnd1Config()
            GetPageSnd2Config()
            GetPageSnd3Config()
            ' The InitGet group runs after all the GetPage calls have finished.
            InitGetCnfgPrgPrm()
            InitGetCnfgElcPrm()
            InitGetCnfgEngPrm()
            InitGetCnfgExtrPrm()
            InitGetCnfgIOPrm()
            InitGetCnfgSnd01Prm()
            InitGetCnfgSnd23Prm()
            InitGetCnfgSnd45Prm()
            InitGetCnfgSnd67Prm()
            InitGetCnfgCommPrm()
            InitGetCnfgSynPrm()
            InitGetCnfgInStr1Prm()
            InitGetCnfgInStr2Prm()
            InitGetCnfgInStr3Prm()
            InitGetCnfgInStr4Prm()
        Catch ex As Exception
            If (False) Then MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    '***************************************************************
    '***************************************************************
    '**************  Get/Reset Device Connection Status    *********
    '***************************************************************
    '***************************************************************

    Public Sub GetDevConStatus()
        ' Copies the connection settings from the form controls into DevConStatus. This is the
        ' reverse of ResetDevConStatus, which writes the same members back to the controls.
        Try
            With New DevConStatus
                ' CType from Decimal to Byte rounds the value and throws above 255. Any such
                ' exception ends the copy silently and leaves the later members unassigned.
                .SlvAddrs = CType(NumUpDwn_Cnfg_ModBusAdr.Value, Byte)
                .EthrntEnb = ChckBx_Cnfg_EthrntEnb.Checked
                .NetworkIp(0) = CType(NumUpDwn_Cnfg_NtwIpOct1.Value, Byte)
                .NetworkIp(1) = CType(NumUpDwn_Cnfg_NtwIpOct2.Value, Byte)
                .NetworkIp(2) = CType(NumUpDwn_Cnfg_NtwIpOct3.Value, Byte)
                .NetworkIp(3) = CType(NumUpDwn_Cnfg_NtwIpOct4.Value, Byte)
                .GateWayIp(0) = CType(NumUpDwn_Cnfg_GwyIpOct1.Value, Byte)
                .GateWayIp(1) = CType(NumUpDwn_Cnfg_GwyIpOct2.Value, Byte)
                .GateWayIp(2) = CType(NumUpDwn_Cnfg_GwyIpOct3.Value, Byte)
                .GateWayIp(3) = CType(NumUpDwn_Cnfg_GwyIpOct4.Value, Byte)
                .SubnetMask(0) = CType(NumUpDwn_Cnfg_SubMskOct1.Value, Byte)
                .SubnetMask(1) = CType(NumUpDwn_Cnfg_SubMskOct2.Value, Byte)
                .SubnetMask(2) = CType(NumUpDwn_Cnfg_SubMskOct3.Value, Byte)
                .SubnetMask(3) = CType(NumUpDwn_Cnfg_SubMskOct4.Value, Byte)
                .MbTcpPort = CType(NumUpDwn_Cnfg_ModBusTcpPort.Value, Integer)
                .Rs485Enb = ChckBx_Cnfg_Rs485Enb.Checked
                ' SelectedIndex is -1 when nothing is selected in the combo box, and that value is
                ' stored as it is.
                .Rs485BaudIx = CmbBx_Cnfg_Rs485_Baud.SelectedIndex
            End With
        Catch ex As Exception
            If (False) Then MsgBox("GetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the connection controls from DevConStatus, for example to undo edits.
    ''' </summary>
    Public Sub ResetDevConStatus()
        Try
            ChckBx_Cnfg_Rs485Enb.Checked = DevConStatus.Rs485Enb
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = DevConStatus.Rs485BaudIx
            ' A NumericUpDown throws when the value is outside its Minimum/Maximum. The exception
            ' is swallowed, and every control after it keeps its old value.
            NumUpDwn_Cnfg_NtwIpOct1.Value = DevConStatus.NetworkIp(0)
            NumUpDwn_Cnfg_NtwIpOct2.Value = DevConStatus.NetworkIp(1)
            NumUpDwn_Cnfg_NtwIpOct3.Value = DevConStatus.NetworkIp(2)
            NumUpDwn_Cnfg_NtwIpOct4.Value = DevConStatus.NetworkIp(3)
            NumUpDwn_Cnfg_GwyIpOct1.Value = DevConStatus.GateWayIp(0)
            NumUpDwn_Cnfg_GwyIpOct2.Value = DevConStatus.GateWayIp(1)
            NumUpDwn_Cnfg_GwyIpOct3.Value = DevConStatus.GateWayIp(2)
            NumUpDwn_Cnfg_GwyIpOct4.Value = DevConStatus.GateWayIp(3)
            NumUpDwn_Cnfg_SubMskOct1.Value = DevConStatus.SubnetMask(0)
            NumUpDwn_Cnfg_SubMskOct2.Value = DevConStatus.SubnetMask(1)
            NumUpDwn_Cnfg_SubMskOct3.Value = DevConStatus.SubnetMask(2)
            NumUpDwn_Cnfg_SubMskOct4.Value = DevConStatus.SubnetMask(3)
            NumUpDwn_Cnfg_ModBusAdr.Value = DevConStatus.SlvAddrs
            NumUpDwn_Cnfg_ModBusTcpPort.Value = DevConStatus.MbTcpPort
            ChckBx_Cnfg_EthrntEnb.Checked = DevConStatus.EthrntEnb
        Catch ex As Exception
            If (False) Then MsgBox("ResetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Runs every InitSet routine in order and returns the sum of their Integer results. There is
    ''' no Try here, so an exception goes to the caller and the routines after it do not run.
    ''' </summary>
    Public Function GetDeviceCnfgAllFrmFile() As Integer
        Dim CnfgData As Integer = 0
        CnfgData += InitSetCnfgPrgPrm()
        CnfgData += InitSetCnfgElcPrm()
        CnfgData += InitSetCnfgEngPrm()
        CnfgData += InitSetCnfgExtrPrm()
        CnfgData += InitSetCnfgIOPrm()
        CnfgData += InitSetCnfgSnd01Prm()
        CnfgData += InitSetCnfgSnd23Prm()
        CnfgData += InitSetCnfgSnd45Prm()
        CnfgData += InitSetCnfgSnd67Prm()
        CnfgData += InitSetCnfgCommPrm()
        CnfgData += InitSetCnfgSynPrm()
        CnfgData += InitSetCnfgInStr1Prm()
        CnfgData += InitSetCnfgInStr2Prm()
        CnfgData += InitSetCnfgInStr3Prm()
        CnfgData += InitSetCnfgInStr4Prm()
        Return CnfgData
    End Function

    '***************************************************************
    '***************************************************************
    '**************  Pressure/Temp  Conversion *********************
    '***************************************************************
    '***************************************************************

    ' Bar To PSI
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        Try
            Dim RetVal As Double
            ' Uses 14.503795 psi per bar, so 2.0 bar gives 29.00759.
            RetVal = Val * 14.503795
            Return RetVal
        Catch ex As Exception
            If (False) Then MsgBox("CnvrtBarToPsi() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0.0
        End Try
    End Function

    ' Cent To DegF
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        Try
            Dim RetVal As Double
            ' Uses °F = °C × 1.8 + 32, so 100 gives 212.
            RetVal = Val * 1.8 + 32
            Return RetVal
        Catch ex As Exception
            If (False) Then MsgBox("CnvrtCntToFhr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0.0
        End Try
    End Function

    ''' <summary>
    ''' TypIx uses the same codes as SetUnitLblStr: 0 means pressure in bar, 1 means temperature in
    ''' °C, and 2 means percentage.
    ''' </summary>
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Integer) As String
        Try
            Dim RetVal As String
            RetVal = ""
            Select Case TypIx
                Case 0       ' PSI
                    ' The "0.0" format rounds to one decimal, so 2.0 bar shows as "29.0".
                    RetVal = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1       ' °F
                    RetVal = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2       ' Percentage
                    RetVal = "---"
            End Select
            ' A TypIx outside 0 to 2 returns an empty string.
            Return RetVal
        Catch ex As Exception
            If (False) Then MsgBox(" CnvrtUnitToUnitStr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return "???"
        End Try
    End Function

    ''' <summary>
    ''' Returns a new two-element array on each call: the base unit at index 0 and the converted
    ''' unit at index 1.
    ''' </summary>
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()
        Try
            Dim RetVal(1) As String
            Select Case TypIx
                Case 0   ' Bar and PSI
                    RetVal(0) = "Bar"
                    RetVal(1) = "Psi"
                Case 1   ' Degree-Temp
                    RetVal(0) = "°C"
                    RetVal(1) = "°F"
                Case 2   ' Percentage
                    RetVal(0) = "%"
                    RetVal(1) = " "
                Case Else
                    RetVal(0) = "---"
                    RetVal(1) = "---"
            End Select
            Return RetVal
        Catch ex As Exception
            If (False) Then MsgBox(" SetUnitLblStr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Dim RetVal(1) As String
            RetVal(0) = "???"
            RetVal(1) = "???"
            Return RetVal
        End Try
    End Function

    '***********************************************************
    ' --------- Get Maximum +10% of all Values per Sound ------
    '***********************************************************

    Private Function MaxValFnc(ByVal ValBuf As Short(,,), ByVal SndIx As Integer) As Short
        ' Finds the largest value in column 1 of the 16 rows for this sound and adds 10%. Because
        ' MaxVal starts at 0, the result is never below 0. The result also keeps at least three
        ' steps above the stored minimum, so the four staggered controls always have room.
        Try
            Dim MaxVal As Short = 0
            Dim PntrIx As Integer = 0
            ' Only the value column (index 1) of each of the 16 rows is compared.
            For PntrIx = 0 To 15 ' Bar Values
                If (ValBuf(SndIx, PntrIx, 1) > MaxVal) Then
                    MaxVal = ValBuf(SndIx, PntrIx, 1)
                End If
            Next PntrIx
            ' fix step mini in case of hi pres and low pres (low alrm pres + 3 steps
            If SndMinValBuf(SndIx) < 0 Then
                ' For negative minimums the floor is min + 3. With a minimum of -1, MaxVal is
                ' raised to at least 2 before the 10% is added.
                If MaxVal < SndMinValBuf(SndIx) + 3 Then
                    MaxVal = SndMinValBuf(SndIx) + 3
                End If
            Else            ' min step val must be 3 for other types (%, deg temp..)
                If MaxVal < 3 Then MaxVal = 3
            End If
            ' Integer times Short gives Integer, and "/" yields a Double that is rounded back to
            ' Short with banker's rounding, e.g. 25 becomes 27.5 and then 28. A MaxVal above about
            ' 29788 is held at Short.MaxValue.
            MaxVal = Math.Min((110 * MaxVal) / 100, Short.MaxValue)
            Return MaxVal
        Catch ex As Exception
            If (False) Then MsgBox(" MaxValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' An exception, such as an out-of-range SndIx, falls back to the minimum step value 3.
            Return 3
        End Try
    End Function

    '-----------------------------
    ' --- Get minimum -10%
    Private Function MinValFnc(ByVal ValBuf As Short(,,), ByVal SndIx As Integer) As Short
        ' Finds the smallest value in column 1 of the 16 rows for this sound. Because MinVal
        ' starts at 0, the result is 0 or negative.
        Try
            Dim MinVal As Short = 0
            Dim PntrIx As Integer = 0
            For PntrIx = 0 To 15 ' Bar Values
                If (ValBuf(SndIx, PntrIx, 1) < MinVal) Then
                    MinVal = ValBuf(SndIx, PntrIx, 1)
                End If
            Next PntrIx
            ' Tables with no negative values always give 0 as the lower limit.
            If (MinVal >= 0) Then
                MinVal = 0
            Else
                ' Adds 10% of the negative value, rounded to even. For example, -50 gives -55, and
                ' -25 gives -27.5, which becomes -28.
                MinVal = (110 * MinVal) / 100
            End If
            Return MinVal
        Catch ex As Exception
            If (False) Then MsgBox(" MinValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    '*************************************************************
    '******************** Init Scaling Values and Label **********
    Private Sub InitScndValLbl()
        ' The same value 255 is passed to all five label setters, so each one shows its limits as
        ' not yet initialised.
        Dim InitValStr As Integer = 255    '255 not initialised
        EngRpmLimLblSet(InitValStr)
        GensVoltLimLblSet(InitValStr)
        GensFrqLimLblSet(InitValStr)
        MainsVoltLimLblSet(InitValStr)
        MainsFrqLimLblSet(InitValStr)
    End Sub

End Class
End Namespace
