' Handles parameter files and the sender and connection settings on the main form. A parameter
' file is three type words, a block of 16-bit data words, then a 32-bit sum of all those words.
' PrmtrsSaveToPrm writes that layout and PrmtrsLoadToPrm reads it and checks the sum, with
' PrmTypInfo shared between them for the type words. GetDevConStatus copies the connection
' controls into DevConStatus and ResetDevConStatus puts that snapshot back, so the snapshot must
' be taken before it is restored. The rest picks unit labels for sender types, converts bar and
' Celsius values for display, and works out padded min and max limits from sender value tables.
Imports System.Byte
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region "COMMAND PRIVATE_MacroDeclaration"

    ''' <summary>
    ''' Matches the sender type text against the localized names for Pressure, Temperature,
    ''' Percentage and FuelLevel, takes the matching label pair from SetUnitLblStr, and writes it to
    ''' the two alarm unit labels of sender SndIx (0 to 6). An SndIx outside 0 to 6 changes no
    ''' label.
    ''' </summary>
    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)
        Dim StrUnit1 As String               'private string
        Dim StrUnit2 As String               'private string

        Try
            ' InStr gives the 1-based position of the match or 0, and in the first two tests a
            ' nonzero position converts to True. The tests run in order, so a type text holding
            ' both the pressure and temperature names gets the pressure units.
            If InStr(SndTyp, languageDict("Pressure")) Then
                StrUnit1 = SetUnitLblStr(0)(0)
                StrUnit2 = SetUnitLblStr(0)(1)
            ElseIf InStr(SndTyp, languageDict("Temperature")) Then
                StrUnit1 = SetUnitLblStr(1)(0)
                StrUnit2 = SetUnitLblStr(1)(1)
            ElseIf InStr(SndTyp, languageDict("Percentage")) <> 0 Or InStr(SndTyp, languageDict("FuelLevel")) <> 0 Then
                StrUnit1 = SetUnitLblStr(2)(0)
                StrUnit2 = SetUnitLblStr(2)(1)
            Else
                ' An unmatched type shows "---" in both labels, the same text SetUnitLblStr uses
                ' for an unknown index.
                StrUnit1 = "---"
                StrUnit2 = "---"
            End If

            Select Case SndIx
                Case 0
                    Lbl_AlrmUnit1_Snd1.Text = StrUnit1
                    Lbl_AlrmUnit2_Snd1.Text = StrUnit2
                Case 1
                    Lbl_AlrmUnit1_Snd2.Text = StrUnit1
                    Lbl_AlrmUnit2_Snd2.Text = StrUnit2
                Case 2
                    Lbl_AlrmUnit1_Snd3.Text = StrUnit1
                    Lbl_AlrmUnit2_Snd3.Text = StrUnit2
                Case 3
                    Lbl_AlrmUnit1_Snd4.Text = StrUnit1
                    Lbl_AlrmUnit2_Snd4.Text = StrUnit2
                Case 4
                    Lbl_AlrmUnit1_Snd5.Text = StrUnit1
                    Lbl_AlrmUnit2_Snd5.Text = StrUnit2
                Case 5
                    Lbl_AlrmUnit1_Snd6.Text = StrUnit1
                    Lbl_AlrmUnit2_Snd6.Text = StrUnit2
                Case 6
                    Lbl_AlrmUnit1_Snd7.Text = StrUnit1
                    Lbl_AlrmUnit2_Snd7.Text = StrUnit2
            End Select

        Catch ex As Exception
            If False Then MsgBox("MainFrm_D510/SetValLblUnitSndCntrl() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

#Region "COMMAND PRIVATE_MethodDeclaration"

    'This function helps setting the CheckSum of ReadWrite imported and modified Buffer.The ChckSum Byte arrays are Byte arrays
    Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)
        ' Slot k (1 to 15) of ChckSumBuf goes to MBWrRegBuf index 1 + 128 * (k - 1). For example,
        ' k = 9 lands at 1 + 1024 = 1025. ChckSumBuf(0) is not read here.
        Try
            If Sts Then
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
                ' With Sts False, the same fifteen positions are zeroed and every other element of
                ' MBWrRegBuf is left as it was.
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
            If False Then MsgBox("SetWrRegBufChckSum() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    'This function helps loading a paramater file from disk to D9001
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean

        ' The function returns True only when the stored checksum matches the one rebuilt from the
        ' words read.
        PrmtrsLoadToPrm = False

        Dim SourceFile_Stream As FileStream = Nothing
        Try

            SourceFile_Stream = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim SourceFile_Reader As New BinaryReader(SourceFile_Stream)
            Dim ixChkSum As Integer = 0               'generated check sum
            Dim TempByte As UShort = 0
            Dim prfLength As Integer = 0
            Dim ix As Integer
            Dim prmS As Integer
            ' prfLength_len is the byte count of the data block. The loop below reads half that
            ' many 16-bit words into DataBuf, which must be at least that long.
            Dim prfLength_len As Integer = getPrmFileLength(CInt(SourceFile_Stream.Length))

            ' Files shorter than 3844 bytes are rejected before anything is read.
            If SourceFile_Stream.Length >= 3844 Then

                'Type Info
                For ix = 0 To 2

                    TempByte = SourceFile_Reader.ReadUInt16
                    ixChkSum += TempByte
                    'Type
                    PrmTypInfo(ix) = TempByte

                Next ix

                ' "/" is floating division, so 4096 bytes gives 2047 as the upper bound, which
                ' means 2048 words. An odd count such as 4095 gives 2046.5, which CInt rounds to
                ' the even 2046.
                For prmS = 0 To CInt(prfLength_len / 2 - 1)

                    'Data Length
                    TempByte = SourceFile_Reader.ReadUInt16
                    ' The running sum covers the three type words and every data word. Even a few
                    ' thousand words of at most 65535 each stay far below Integer.MaxValue, so the
                    ' sum never goes negative.
                    ixChkSum += TempByte

                    DataBuf(prmS) = TempByte

                Next prmS

                ' In VB the literal &HFFFFFFFF is the Integer -1, so the And leaves the sum
                ' unchanged. ReadUInt32 takes the next four bytes little-endian, and running past
                ' the end of the file throws and goes to the Catch.
                If SourceFile_Reader.ReadUInt32 = Convert.ToUInt32(ixChkSum And &HFFFFFFFF) Then

                    'Seem to be OK
                    PrmtrsLoadToPrm = True

                Else

                    ' On a mismatch DataBuf already holds the file's words; only PrmTypInfo is
                    ' cleared.
                    PrmtrsLoadToPrm = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)

                End If

            Else

                PrmtrsLoadToPrm = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)

            End If

            ' The reader is closed here only on the normal path; the Catch closes just the stream.
            SourceFile_Reader.Close()
            SourceFile_Stream.Close()

        Catch ex As Exception

            ' A missing file, a read past the end, or a DataBuf too short for the data block all
            ' end here. PrmTypInfo is cleared and the result is False.
            MsgBox(languageDict("ParametersLoadFromFile") & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If SourceFile_Stream IsNot Nothing Then SourceFile_Stream.Close()
            Return False

        End Try

    End Function

    'This function helps saving the device parameter on disk as a file
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean

        Dim DestinationFile_Stream As FileStream = Nothing
        Try

            ' FileMode.Create replaces any existing file of that name with an empty one before
            ' writing.
            DestinationFile_Stream = New FileStream(filename, FileMode.Create, FileAccess.Write)
            Dim DestinationFile_writer As New BinaryWriter(DestinationFile_Stream)
            Dim ixChkSum As Integer = 0               'generated check sum
            Dim ix As Integer = 0
            Dim ixT As Integer = 0

            ' The type words are written first, in the same order PrmtrsLoadToPrm reads them back
            ' into PrmTypInfo.
            For ixT = 0 To 2

                'ChckSum Gen
                ixChkSum += PrmTypInfo(ixT)

                'Type
                DestinationFile_writer.Write(PrmTypInfo(ixT))

            Next

            ' Exactly 2048 data words are always written, whatever DataBuf's length. Because
            ' DataBuf is UShort, each word takes two bytes, giving a 4096-byte block. A shorter
            ' DataBuf throws and the result is False.
            For ix = 0 To 2047

                'ChckSum Gen
                ixChkSum += DataBuf(ix)

                DestinationFile_writer.Write(DataBuf(ix))

            Next

            'Generate CkeckSum
            DestinationFile_writer.Write(Convert.ToUInt32(ixChkSum And &HFFFFFFFF))

            ' Closing the writer flushes its buffered bytes. The Return True below is reached only
            ' if every write and both closes succeed.
            DestinationFile_writer.Close()
            DestinationFile_Stream.Close()

        Catch ex As Exception

            ' The message shows the raw exception text. The nested Try keeps a failing Close from
            ' escaping the method.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Try
                If DestinationFile_Stream IsNot Nothing Then DestinationFile_Stream.Close()
            Catch
            End Try
            Return False

        End Try

        Return True

    End Function

    ' Get The Module Name & Page Config Paramter 
    Private Sub GetAllPageCnfgData()
        ' The page getters all run before the InitGetCnfg calls. An exception in any call skips
        ' every later call in the list, with no message.
        Try

            GetPageModuleConfig()
            GetPageGensConfig()
            GetPageMainsConfig()
            GetPageEngineConfig()
            GetPageCommConfig()
            GetPageStdInConfig()
            GetPageExtInConfig()
            GetPageStdOutConfig()
            GetPageExtOutConfig()
            GetPageLedOutConfig()
            GetPageSnd1Config()
            GetPageSnd2Config()
            GetPageSnd3Config()
            GetPageSnd4Config()
            GetPageSnd5Config()
            GetPageSnd6Config()
            GetPageSnd7Config()
            GetPageSynPrm()

            'this is a part added from GetCnfgAllBufFrmDev()
            InitGetCnfgPrgPrm()        'Program Parameter
            InitGetCnfgElcPrm()        'Electric Parameter
            InitGetCnfgEngPrm()        'Engine Parameter
            InitGetCnfgExtrPrm()       'Extra Parameter
            InitGetCnfgIOPrm()         'IO Parameter
            InitGetCnfgSnd01Prm()      'Sender 0/1 Parameter
            InitGetCnfgSnd23Prm()      'Sender 2/3 Parameter
            InitGetCnfgSnd45Prm()      'Sender 4/5 Parameter
            InitGetCnfgSnd67Prm()      'Sender 6/7 Parameter
            InitGetCnfgCommPrm()       'Sender Communications Parameter
            InitGetCnfgSynPrm()        'Sync With GenSets Parameter
            InitGetCnfgInStr1Prm()     'Input Strategy 1 Parameter
            InitGetCnfgInStr2Prm()     'Input Strategy 2 Parameter
            InitGetCnfgInStr3Prm()     'Input Strategy 3 Parameter
            InitGetCnfgInStr4Prm()     'Input Strategy 4 Parameter

        Catch ex As Exception

            If False Then MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try
    End Sub

    'Function gathers the parameter from the Device Config, such as ModBus, Network etc. and stores in a variable for comparision
    Public Sub GetDevConStatus()

        Try

            ' The snapshot is taken in the order below. A NumericUpDown value above 255 makes the
            ' CType to Byte throw, which stops the copy and leaves the later DevConStatus fields
            ' unchanged.
            DevConStatus.SlvAddrs = CType(NumUpDwn_Cnfg_ModBusAdr.Value, Byte)
            DevConStatus.MbTcpPort = CType(NumUpDwn_Cnfg_ModBusTcpPort.Value, Integer)
            DevConStatus.EthrntEnb = ChckBx_Cnfg_EthrntEnb.Checked
            DevConStatus.NetworkIp(0) = CType(NumUpDwn_Cnfg_NtwIpOct1.Value, Byte)
            DevConStatus.NetworkIp(1) = CType(NumUpDwn_Cnfg_NtwIpOct2.Value, Byte)
            DevConStatus.NetworkIp(2) = CType(NumUpDwn_Cnfg_NtwIpOct3.Value, Byte)
            DevConStatus.NetworkIp(3) = CType(NumUpDwn_Cnfg_NtwIpOct4.Value, Byte)
            DevConStatus.GateWayIp(0) = CType(NumUpDwn_Cnfg_GwyIpOct1.Value, Byte)
            DevConStatus.GateWayIp(1) = CType(NumUpDwn_Cnfg_GwyIpOct2.Value, Byte)
            DevConStatus.GateWayIp(2) = CType(NumUpDwn_Cnfg_GwyIpOct3.Value, Byte)
            DevConStatus.GateWayIp(3) = CType(NumUpDwn_Cnfg_GwyIpOct4.Value, Byte)
            DevConStatus.SubnetMask(0) = CType(NumUpDwn_Cnfg_SubMskOct1.Value, Byte)
            DevConStatus.SubnetMask(1) = CType(NumUpDwn_Cnfg_SubMskOct2.Value, Byte)
            DevConStatus.SubnetMask(2) = CType(NumUpDwn_Cnfg_SubMskOct3.Value, Byte)
            DevConStatus.SubnetMask(3) = CType(NumUpDwn_Cnfg_SubMskOct4.Value, Byte)
            DevConStatus.UserIPNumber1(0) = CType(NumUpDwn_Cnfg_UsrIp1Oct1.Value, Byte)
            DevConStatus.UserIPNumber1(1) = CType(NumUpDwn_Cnfg_UsrIp1Oct2.Value, Byte)
            DevConStatus.UserIPNumber1(2) = CType(NumUpDwn_Cnfg_UsrIp1Oct3.Value, Byte)
            DevConStatus.UserIPNumber1(3) = CType(NumUpDwn_Cnfg_UsrIp1Oct4.Value, Byte)
            DevConStatus.UserIPNumber2(0) = CType(NumUpDwn_Cnfg_UsrIp2Oct1.Value, Byte)
            DevConStatus.UserIPNumber2(1) = CType(NumUpDwn_Cnfg_UsrIp2Oct2.Value, Byte)
            DevConStatus.UserIPNumber2(2) = CType(NumUpDwn_Cnfg_UsrIp2Oct3.Value, Byte)
            DevConStatus.UserIPNumber2(3) = CType(NumUpDwn_Cnfg_UsrIp2Oct4.Value, Byte)
            DevConStatus.UserIPNumber3(0) = CType(NumUpDwn_Cnfg_UsrIp3Oct1.Value, Byte)
            DevConStatus.UserIPNumber3(1) = CType(NumUpDwn_Cnfg_UsrIp3Oct2.Value, Byte)
            DevConStatus.UserIPNumber3(2) = CType(NumUpDwn_Cnfg_UsrIp3Oct3.Value, Byte)
            DevConStatus.UserIPNumber3(3) = CType(NumUpDwn_Cnfg_UsrIp3Oct4.Value, Byte)
            DevConStatus.Rs485Enb = ChckBx_Cnfg_Rs485Enb.Checked
            ' SelectedIndex is -1 when no baud rate is selected, and that -1 is stored as it is.
            DevConStatus.Rs485BaudIx = CmbBx_Cnfg_Rs485_Baud.SelectedIndex

        Catch ex As Exception

            If False Then MsgBox("GetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub

    'Function helps to store the device parameters back
    Public Sub ResetDevConStatus()

        Try

            ' Assigning a Value outside a control's Minimum to Maximum range throws, and the Catch
            ' then skips every later control. Each assignment can also raise that control's change
            ' events.
            NumUpDwn_Cnfg_ModBusAdr.Value = CType(DevConStatus.SlvAddrs, Decimal)
            NumUpDwn_Cnfg_ModBusTcpPort.Value = CType(DevConStatus.MbTcpPort, Decimal)
            ChckBx_Cnfg_EthrntEnb.Checked = DevConStatus.EthrntEnb
            NumUpDwn_Cnfg_NtwIpOct1.Value = CType(DevConStatus.NetworkIp(0), Decimal)
            NumUpDwn_Cnfg_NtwIpOct2.Value = CType(DevConStatus.NetworkIp(1), Decimal)
            NumUpDwn_Cnfg_NtwIpOct3.Value = CType(DevConStatus.NetworkIp(2), Decimal)
            NumUpDwn_Cnfg_NtwIpOct4.Value = CType(DevConStatus.NetworkIp(3), Decimal)
            NumUpDwn_Cnfg_GwyIpOct1.Value = CType(DevConStatus.GateWayIp(0), Decimal)
            NumUpDwn_Cnfg_GwyIpOct2.Value = CType(DevConStatus.GateWayIp(1), Decimal)
            NumUpDwn_Cnfg_GwyIpOct3.Value = CType(DevConStatus.GateWayIp(2), Decimal)
            NumUpDwn_Cnfg_GwyIpOct4.Value = CType(DevConStatus.GateWayIp(3), Decimal)
            NumUpDwn_Cnfg_SubMskOct1.Value = CType(DevConStatus.SubnetMask(0), Decimal)
            NumUpDwn_Cnfg_SubMskOct2.Value = CType(DevConStatus.SubnetMask(1), Decimal)
            NumUpDwn_Cnfg_SubMskOct3.Value = CType(DevConStatus.SubnetMask(2), Decimal)
            NumUpDwn_Cnfg_SubMskOct4.Value = CType(DevConStatus.SubnetMask(3), Decimal)
            NumUpDwn_Cnfg_UsrIp1Oct1.Value = CType(DevConStatus.UserIPNumber1(0), Decimal)
            NumUpDwn_Cnfg_UsrIp1Oct2.Value = CType(DevConStatus.UserIPNumber1(1), Decimal)
            NumUpDwn_Cnfg_UsrIp1Oct3.Value = CType(DevConStatus.UserIPNumber1(2), Decimal)
            NumUpDwn_Cnfg_UsrIp1Oct4.Value = CType(DevConStatus.UserIPNumber1(3), Decimal)
            NumUpDwn_Cnfg_UsrIp2Oct1.Value = CType(DevConStatus.UserIPNumber2(0), Decimal)
            NumUpDwn_Cnfg_UsrIp2Oct2.Value = CType(DevConStatus.UserIPNumber2(1), Decimal)
            NumUpDwn_Cnfg_UsrIp2Oct3.Value = CType(DevConStatus.UserIPNumber2(2), Decimal)
            NumUpDwn_Cnfg_UsrIp2Oct4.Value = CType(DevConStatus.UserIPNumber2(3), Decimal)
            NumUpDwn_Cnfg_UsrIp3Oct1.Value = CType(DevConStatus.UserIPNumber3(0), Decimal)
            NumUpDwn_Cnfg_UsrIp3Oct2.Value = CType(DevConStatus.UserIPNumber3(1), Decimal)
            NumUpDwn_Cnfg_UsrIp3Oct3.Value = CType(DevConStatus.UserIPNumber3(2), Decimal)
            NumUpDwn_Cnfg_UsrIp3Oct4.Value = CType(DevConStatus.UserIPNumber3(3), Decimal)
            ChckBx_Cnfg_Rs485Enb.Checked = DevConStatus.Rs485Enb
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = DevConStatus.Rs485BaudIx

        Catch ex As Exception

            If False Then MsgBox("ResetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub

    ' Function to write all the Configuration buffer from PCParaBuf 
    Public Function GetDeviceCnfgAllFrmFile() As Integer

        ' The fifteen InitSetCnfg calls run in order with no Try, so an exception from any of them
        ' goes to the caller. The result is the sum of their Integer returns.
        GetDeviceCnfgAllFrmFile = 0

        'Program Parameter
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgPrgPrm()
        'Electric Parameter
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgElcPrm()
        'Engine Parameter
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgEngPrm()
        'Extra Parameter
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgExtrPrm()
        'IO Parameter
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgIOPrm()
        'Sender 0/1 Parameter
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgSnd01Prm()
        'Sender 2/3 Parameter
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgSnd23Prm()
        'Sender 4/5 Parameter
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgSnd45Prm()
        'Sender 6/7 Parameter
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgSnd67Prm()
        'Communication Parameter
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgCommPrm()
        ' SynPrm 
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgSynPrm()
        'Input Strategy 1 Parameter
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgInStr1Prm()
        'Input Strategy 2 Parameter
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgInStr2Prm()
        'Input Strategy 3 Parameter
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgInStr3Prm()
        'Input Strategy 4 Parameter
        GetDeviceCnfgAllFrmFile = GetDeviceCnfgAllFrmFile + InitSetCnfgInStr4Prm()

    End Function

    'A function that helps converting the pressure Values from Bar to PSI
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        Try
            ' One bar is 14.503795 psi, so 2 bar gives 29.00759.
            CnvrtBarToPsi = Val * 14.503795
        Catch ex As Exception
            If False Then MsgBox("CnvrtBarToPsi() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    'A function that helps converting temparature from Celcius to Farenheit
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        Try
            ' For example, 25 °C gives 25 * 1.8 + 32 = 77 °F, and -40 gives -40.
            CnvrtCntToFhr = Val * 1.8 + 32.0
        Catch ex As Exception
            If False Then MsgBox("CnvrtCntToFhr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    'This function converts the pressure/temparature units from one type to other depending on a switch-case method.
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Integer) As String

        Try

            CnvrtUnitToUnitStr = ""
            ' TypIx uses the same indexes as SetUnitLblStr: 0 is pressure, 1 is temperature, 2 is
            ' percent. Percent shows "---" because its second unit label is blank. Any other TypIx
            ' returns the empty string.
            Select Case TypIx
                Case 0
                    ' The format rounds to one decimal in the current culture, so 2 bar gives
                    ' "29.0".
                    CnvrtUnitToUnitStr = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1
                    CnvrtUnitToUnitStr = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2
                    CnvrtUnitToUnitStr = "---"
            End Select
            Return CnvrtUnitToUnitStr

        Catch ex As Exception
            If False Then MsgBox(" CnvrtUnitToUnitStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return "???"
        End Try

    End Function

    'Sets the label string wrt to unir type
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()

        Try

            ' String(1) allocates two elements, index 0 for the first unit and index 1 for the
            ' second. A new array is returned on each call.
            Dim LblStr As String() = New String(1) {}
            Select Case TypIx
                Case 0
                    LblStr(0) = "Bar"
                    LblStr(1) = "Psi"
                Case 1
                    LblStr(0) = "°C"
                    LblStr(1) = "°F"
                Case 2
                    LblStr(0) = "%"
                    LblStr(1) = " "
                Case Else
                    LblStr(0) = "---"
                    LblStr(1) = "---"
            End Select
            Return LblStr

        Catch ex As Exception

            If False Then MsgBox(" SetUnitLblStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return {"???", "???"}

        End Try

    End Function

    'Max limit of the sensor
    Private Function MaxValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short

        Dim ix As Integer
        Dim MaxLim As Short

        Try

            MaxLim = 0

            ' Only the third index value 1 is scanned, across the 16 entries of sender SndIx.
            ' Starting from 0 means a table of all negative values still gives 0 here.
            For ix = 0 To 15
                If ValBuf(SndIx, ix, 1) > MaxLim Then MaxLim = ValBuf(SndIx, ix, 1)
            Next

            ' The maximum is raised to at least 3 above a negative minimum, or to at least 3
            ' otherwise. For example, SndMinValBuf = -1 and all entries below 0 give max(0, 2) = 2
            ' before scaling.
            If SndMinValBuf(SndIx) < 0 Then
                If MaxLim < (SndMinValBuf(SndIx) + 3) Then MaxLim = SndMinValBuf(SndIx) + 3
            Else
                If MaxLim < 3 Then MaxLim = 3
            End If

            ' The 110 % scaling is done in Double, and CType to Short rounds half to even: 25
            ' gives 27.5, which becomes 28, and 15 gives 16.5, which becomes 16. A MaxLim above
            ' 29788 is held at Short.MaxValue.
            MaxLim = CType(Math.Min(CType(MaxLim * 110, Double) / 100, Short.MaxValue), Short)

            Return MaxLim

        Catch ex As Exception

            If False Then MsgBox(" MaxValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' An SndIx outside either array's bounds ends here with the floor value 3.
            Return 3

        End Try

    End Function
    'Min limit of the sensor
    Private Function MinValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short

        Dim ix As Integer
        Dim MinLim As Short

        Try

            MinLim = 0

            ' Because MinLim starts at 0, only negative entries matter, and the result is never
            ' above 0.
            For ix = 0 To 15
                If ValBuf(SndIx, ix, 1) < MinLim Then MinLim = ValBuf(SndIx, ix, 1)
            Next

            If MinLim >= 0 Then
                MinLim = 0
            Else
                ' The 10 % padding follows the same rounding as MaxValFnc: -25 gives -27.5, which
                ' becomes -28, and -15 gives -16.5, which becomes -16. A minimum of -29790 or
                ' lower overflows Short, and the Catch returns 0.
                MinLim = CType(CType(MinLim * 110, Double) / 100, Short)
            End If

            Return MinLim

        Catch ex As Exception

            If False Then MsgBox(" MinValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0

        End Try

    End Function

    'Initializes the limits for the parameters
    Private Sub InitScndValLbl()

        ' All five limit setters below get the same upper limit of 255.
        Dim MaxLim As Integer
        MaxLim = 255

        EngRpmLimLblSet(MaxLim)

        GensVoltLimLblSet(MaxLim)
        GensFrqLimLblSet(MaxLim)

        MainsVoltLimLblSet(MaxLim)
        MainsFrqLimLblSet(MaxLim)

    End Sub

#End Region

End Class
End Namespace
