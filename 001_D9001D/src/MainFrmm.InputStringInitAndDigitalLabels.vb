' Moves a 128-register block starting at address 1792 between the register buffers and the
' CnfgInStr4Prm structure, and fits the form's input controls to the selected device type.
' InitSetCnfgInStr4Prm unpacks MBRdRegBuf into the structure's eight input strings and four DNS
' fields. InitGetCnfgInStr4Prm packs the same fields into MBWrRegBuf with a mirror layout, so a
' byte read at one register position is written back to that same position. Both are gated on the
' init mark &HAAAA and return 1 on success or 0 otherwise. The other routines set input counts
' from DeviceType, enable or disable configuration panels and run the page setup routines in a
' fixed order.
Imports System.IO.Ports
Imports System.Threading.Thread
Imports System.Timers
Imports System.Net
Imports System.Net.Sockets
Imports Microsoft.Win32

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Digital input count for the current device: 12 for type 1 and 8 for type 2, as set by
    ''' IOScdSetForDevice.
    ''' </summary>
    Public DigINNo As Byte
    ''' <summary>
    ''' IOScdSetForDevice shows indices 4 to 7 of this array and of AnINScndValShdLbl for device
    ''' type 2, so both need at least 8 elements.
    ''' </summary>
    Public AnINFncShdLbl() As Label
    Public AnINScndValShdLbl() As Label
    ''' <summary>
    ''' Device type 2 shows indices 73 to 76, so this array needs at least 77 elements.
    ''' </summary>
    Public CalcShdLbl() As Label

    ''' <summary>
    ''' IOScdSetForDevice acts only on 1 and 2; any other value leaves counts and label visibility
    ''' unchanged.
    ''' </summary>
    Public DeviceType As Integer
    ''' <summary>
    ''' Filled from MBRdRegBuf by InitSetCnfgInStr4Prm and written back to MBWrRegBuf by
    ''' InitGetCnfgInStr4Prm.
    ''' </summary>
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr

    Public DigIN_Count_By_Device As Short

    ''' <summary>
    ''' Returns 1 after decoding the whole block and 0 when the mark is missing or an exception
    ''' occurs. The mark and checksum fields are overwritten before the mark test, so a failed call
    ''' still changes those two fields.
    ''' </summary>
    Private Function InitSetCnfgInStr4Prm() As Byte
        Try
            Dim inited As Byte = 0
            Dim ByteIdx As Integer


            ' Block layout relative to FrstAdd: register 0 holds the mark and register 1 the
            ' checksum. Registers 2 to 127 hold six pairs of 21-byte fields, each pair packed into
            ' 21 registers (42 bytes): 37/38 at 2-22, 39/40 at 23-43, 41/42 at 44-64, 43/44 at
            ' 65-85, IP/membership at 86-106, domain/user at 107-127.
            Dim FrstAdd As Integer = 1792


            CnfgInStr4Prm.BlockInitMark = MBRdRegBuf(FrstAdd + 0)
            ' The checksum is only copied into the structure; the decode is gated on the mark
            ' alone.
            CnfgInStr4Prm.BlockChckSum = MBRdRegBuf(FrstAdd + 1)

            ' Checking init word!!!
            If Not (CnfgInStr4Prm.BlockInitMark = &HAAAA) Then
                ' Returns 0 here with every string field still holding its previous contents.
                Return inited
            End If

            ' Each pass unpacks one register per field, low byte to the even index. For example,
            ' with ByteIdx = 3, DigIN37Str(6) and (7) come from register 1797, and DigIN38Str(7)
            ' and (8) come from register 1805.
            For ByteIdx = 0 To 9
                CnfgInStr4Prm.DigIN37Str(2 * ByteIdx) = CByte(MBRdRegBuf(FrstAdd + 2 + ByteIdx) And &HFF)
                CnfgInStr4Prm.DigIN37Str(2 * ByteIdx + 1) = CByte(CUShort(MBRdRegBuf(FrstAdd + 2 + ByteIdx) >> 8) And &HFF)

                ' The second field of each pair is shifted by one byte, because its byte 0 sits in
                ' the high half of the register it shares with the first field.
                CnfgInStr4Prm.DigIN38Str(2 * ByteIdx + 1) = CByte(MBRdRegBuf(FrstAdd + 13 + ByteIdx) And &HFF)
                CnfgInStr4Prm.DigIN38Str(2 * ByteIdx + 2) = CByte(CUShort(MBRdRegBuf(FrstAdd + 13 + ByteIdx) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN39Str(2 * ByteIdx) = CByte(MBRdRegBuf(FrstAdd + 23 + ByteIdx) And &HFF)
                CnfgInStr4Prm.DigIN39Str(2 * ByteIdx + 1) = CByte(CUShort(MBRdRegBuf(FrstAdd + 23 + ByteIdx) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN40Str(2 * ByteIdx + 1) = CByte(MBRdRegBuf(FrstAdd + 34 + ByteIdx) And &HFF)
                CnfgInStr4Prm.DigIN40Str(2 * ByteIdx + 2) = CByte(CUShort(MBRdRegBuf(FrstAdd + 34 + ByteIdx) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN41Str(2 * ByteIdx) = CByte(MBRdRegBuf(FrstAdd + 44 + ByteIdx) And &HFF)
                CnfgInStr4Prm.DigIN41Str(2 * ByteIdx + 1) = CByte(CUShort(MBRdRegBuf(FrstAdd + 44 + ByteIdx) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN42Str(2 * ByteIdx + 1) = CByte(MBRdRegBuf(FrstAdd + 55 + ByteIdx) And &HFF)
                CnfgInStr4Prm.DigIN42Str(2 * ByteIdx + 2) = CByte(CUShort(MBRdRegBuf(FrstAdd + 55 + ByteIdx) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN43Str(2 * ByteIdx) = CByte(MBRdRegBuf(FrstAdd + 65 + ByteIdx) And &HFF)
                CnfgInStr4Prm.DigIN43Str(2 * ByteIdx + 1) = CByte(CUShort(MBRdRegBuf(FrstAdd + 65 + ByteIdx) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN44Str(2 * ByteIdx + 1) = CByte(MBRdRegBuf(FrstAdd + 76 + ByteIdx) And &HFF)
                CnfgInStr4Prm.DigIN44Str(2 * ByteIdx + 2) = CByte(CUShort(MBRdRegBuf(FrstAdd + 76 + ByteIdx) >> 8) And &HFF)

                '---------------DNS-------------------------
                CnfgInStr4Prm.DNSIpConfAddress(2 * ByteIdx) = CByte(MBRdRegBuf(FrstAdd + 86 + ByteIdx) And &HFF)
                CnfgInStr4Prm.DNSIpConfAddress(2 * ByteIdx + 1) = CByte(CUShort(MBRdRegBuf(FrstAdd + 86 + ByteIdx) >> 8) And &HFF)

                CnfgInStr4Prm.DNSMmbrshpAddress(2 * ByteIdx + 1) = CByte(MBRdRegBuf(FrstAdd + 97 + ByteIdx) And &HFF)
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * ByteIdx + 2) = CByte(CUShort(MBRdRegBuf(FrstAdd + 97 + ByteIdx) >> 8) And &HFF)

                CnfgInStr4Prm.DNSDomainName(2 * ByteIdx) = CByte(MBRdRegBuf(FrstAdd + 107 + ByteIdx) And &HFF)
                CnfgInStr4Prm.DNSDomainName(2 * ByteIdx + 1) = CByte(CUShort(MBRdRegBuf(FrstAdd + 107 + ByteIdx) >> 8) And &HFF)

                CnfgInStr4Prm.DNSUsrNmPassWord(2 * ByteIdx + 1) = CByte(MBRdRegBuf(FrstAdd + 118 + ByteIdx) And &HFF)
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * ByteIdx + 2) = CByte(CUShort(MBRdRegBuf(FrstAdd + 118 + ByteIdx) >> 8) And &HFF)

            Next

            ' Each shared register carries byte 20 of the first field in its low half and byte 0
            ' of the next field in its high half.
            CnfgInStr4Prm.DigIN37Str(20) = CByte(MBRdRegBuf(FrstAdd + 12) And &HFF)
            CnfgInStr4Prm.DigIN38Str(0) = CByte(CUShort(MBRdRegBuf(FrstAdd + 12) >> 8) And &HFF)

            CnfgInStr4Prm.DigIN39Str(20) = CByte(MBRdRegBuf(FrstAdd + 33) And &HFF)
            CnfgInStr4Prm.DigIN40Str(0) = CByte(CUShort(MBRdRegBuf(FrstAdd + 33) >> 8) And &HFF)

            CnfgInStr4Prm.DigIN41Str(20) = CByte(MBRdRegBuf(FrstAdd + 54) And &HFF)
            CnfgInStr4Prm.DigIN42Str(0) = CByte(CUShort(MBRdRegBuf(FrstAdd + 54) >> 8) And &HFF)

            CnfgInStr4Prm.DigIN43Str(20) = CByte(MBRdRegBuf(FrstAdd + 75) And &HFF)
            CnfgInStr4Prm.DigIN44Str(0) = CByte(CUShort(MBRdRegBuf(FrstAdd + 75) >> 8) And &HFF)

            CnfgInStr4Prm.DNSIpConfAddress(20) = CByte(MBRdRegBuf(FrstAdd + 96) And &HFF)
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = CByte(CUShort(MBRdRegBuf(FrstAdd + 96) >> 8) And &HFF)

            CnfgInStr4Prm.DNSDomainName(20) = CByte(MBRdRegBuf(FrstAdd + 117) And &HFF)
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = CByte(CUShort(MBRdRegBuf(FrstAdd + 117) >> 8) And &HFF)

            ' Reached only after all 252 bytes are decoded.
            inited = 1
            Return inited

        Catch ex As Exception
            If 0 Then
                MsgBox("InitSetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' An exception, such as an array shorter than 21 bytes, returns 0 but keeps every byte
            ' already assigned.
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Returns 1 after packing the structure into MBWrRegBuf and storing a checksum, or 0 on a bad
    ''' mark or an exception. The packing mirrors InitSetCnfgInStr4Prm exactly, so register offsets
    ''' must be changed in both functions together.
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte
        Try
            Dim inited As Byte = 0
            Dim CheckSumATmp As UShort
            Dim ByteIdx As Integer

            Dim FrstAdd As Integer = 1792


            ' The mark is written even when it is invalid. The checksum register is always written
            ' as 0; the computed sum goes to ChckSumBuf instead.
            MBWrRegBuf(FrstAdd + 0) = CnfgInStr4Prm.BlockInitMark
            MBWrRegBuf(FrstAdd + 1) = 0                                 ' (CheckSum)

            If Not (CnfgInStr4Prm.BlockInitMark = &HAAAA) Then
                ' Returns 0 with registers 2 to 127 of the block left as they were.
                Return inited
            End If

            For ByteIdx = 0 To 9
                ' Plain assignment first, then += for the high byte. The assignment clears any
                ' value left from an earlier call, which the += would otherwise add onto.
                MBWrRegBuf(FrstAdd + 2 + ByteIdx) = CUShort(CnfgInStr4Prm.DigIN37Str(2 * ByteIdx) And &HFF)
                MBWrRegBuf(FrstAdd + 2 + ByteIdx) += CUShort((CUShort(CnfgInStr4Prm.DigIN37Str(2 * ByteIdx + 1)) << 8) And &HFF00)

                MBWrRegBuf(FrstAdd + 13 + ByteIdx) = CUShort(CnfgInStr4Prm.DigIN38Str(2 * ByteIdx + 1) And &HFF)
                MBWrRegBuf(FrstAdd + 13 + ByteIdx) += CUShort((CUShort(CnfgInStr4Prm.DigIN38Str(2 * ByteIdx + 2)) << 8) And &HFF00)

                MBWrRegBuf(FrstAdd + 23 + ByteIdx) = CUShort(CnfgInStr4Prm.DigIN39Str(2 * ByteIdx) And &HFF)
                MBWrRegBuf(FrstAdd + 23 + ByteIdx) += CUShort((CUShort(CnfgInStr4Prm.DigIN39Str(2 * ByteIdx + 1)) << 8) And &HFF00)

                MBWrRegBuf(FrstAdd + 34 + ByteIdx) = CUShort(CnfgInStr4Prm.DigIN40Str(2 * ByteIdx + 1) And &HFF)
                MBWrRegBuf(FrstAdd + 34 + ByteIdx) += CUShort((CUShort(CnfgInStr4Prm.DigIN40Str(2 * ByteIdx + 2)) << 8) And &HFF00)

                MBWrRegBuf(FrstAdd + 44 + ByteIdx) = CUShort(CnfgInStr4Prm.DigIN41Str(2 * ByteIdx) And &HFF)
                MBWrRegBuf(FrstAdd + 44 + ByteIdx) += CUShort((CUShort(CnfgInStr4Prm.DigIN41Str(2 * ByteIdx + 1)) << 8) And &HFF00)

                MBWrRegBuf(FrstAdd + 55 + ByteIdx) = CUShort(CnfgInStr4Prm.DigIN42Str(2 * ByteIdx + 1) And &HFF)
                MBWrRegBuf(FrstAdd + 55 + ByteIdx) += CUShort((CUShort(CnfgInStr4Prm.DigIN42Str(2 * ByteIdx + 2)) << 8) And &HFF00)

                MBWrRegBuf(FrstAdd + 65 + ByteIdx) = CUShort(CnfgInStr4Prm.DigIN43Str(2 * ByteIdx) And &HFF)
                MBWrRegBuf(FrstAdd + 65 + ByteIdx) += CUShort((CUShort(CnfgInStr4Prm.DigIN43Str(2 * ByteIdx + 1)) << 8) And &HFF00)

                MBWrRegBuf(FrstAdd + 76 + ByteIdx) = CUShort(CnfgInStr4Prm.DigIN44Str(2 * ByteIdx + 1) And &HFF)
                MBWrRegBuf(FrstAdd + 76 + ByteIdx) += CUShort((CUShort(CnfgInStr4Prm.DigIN44Str(2 * ByteIdx + 2)) << 8) And &HFF00)

                '-------------DNS------------------
                MBWrRegBuf(FrstAdd + 86 + ByteIdx) = CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * ByteIdx) And &HFF)
                MBWrRegBuf(FrstAdd + 86 + ByteIdx) += CUShort((CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * ByteIdx + 1)) << 8) And &HFF00)

                MBWrRegBuf(FrstAdd + 97 + ByteIdx) = CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * ByteIdx + 1) And &HFF)
                MBWrRegBuf(FrstAdd + 97 + ByteIdx) += CUShort((CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * ByteIdx + 2)) << 8) And &HFF00)

                MBWrRegBuf(FrstAdd + 107 + ByteIdx) = CUShort(CnfgInStr4Prm.DNSDomainName(2 * ByteIdx) And &HFF)
                MBWrRegBuf(FrstAdd + 107 + ByteIdx) += CUShort((CUShort(CnfgInStr4Prm.DNSDomainName(2 * ByteIdx + 1)) << 8) And &HFF00)

                MBWrRegBuf(FrstAdd + 118 + ByteIdx) = CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * ByteIdx + 1) And &HFF)
                MBWrRegBuf(FrstAdd + 118 + ByteIdx) += CUShort((CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * ByteIdx + 2)) << 8) And &HFF00)

            Next

            ' The shared registers are packed after the loop and before the checksum, which reads
            ' them back from MBWrRegBuf.
            MBWrRegBuf(FrstAdd + 12) = CUShort(CnfgInStr4Prm.DigIN37Str(20) And &HFF)
            MBWrRegBuf(FrstAdd + 12) += CUShort((CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8) And &HFF00)

            MBWrRegBuf(FrstAdd + 33) = CUShort(CnfgInStr4Prm.DigIN39Str(20) And &HFF)
            MBWrRegBuf(FrstAdd + 33) += CUShort((CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8) And &HFF00)

            MBWrRegBuf(FrstAdd + 54) = CUShort(CnfgInStr4Prm.DigIN41Str(20) And &HFF)
            MBWrRegBuf(FrstAdd + 54) += CUShort((CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8) And &HFF00)

            MBWrRegBuf(FrstAdd + 75) = CUShort(CnfgInStr4Prm.DigIN43Str(20) And &HFF)
            MBWrRegBuf(FrstAdd + 75) += CUShort((CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8) And &HFF00)

            ' ----------------DNS------------------
            MBWrRegBuf(FrstAdd + 96) = CUShort(CnfgInStr4Prm.DNSIpConfAddress(20) And &HFF)
            MBWrRegBuf(FrstAdd + 96) += CUShort((CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And &HFF00)

            MBWrRegBuf(FrstAdd + 117) = CUShort(CnfgInStr4Prm.DNSDomainName(20) And &HFF)
            MBWrRegBuf(FrstAdd + 117) += CUShort((CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And &HFF00)

            ' Sums the low and high byte of each data register as UShort. The maximum is 126
            ' registers × 2 bytes × 255 = 64260, which stays below 65535, so the addition cannot
            ' overflow.
            CheckSumATmp = 0
            For ByteIdx = 2 To 127
                CheckSumATmp += CUShort(MBWrRegBuf(FrstAdd + ByteIdx) And &HFF)                          ' Low Part
                CheckSumATmp += CUShort(MBWrRegBuf(FrstAdd + ByteIdx) >> 8)                              ' High Part
            Next ByteIdx

            ' Slot 15 of ChckSumBuf holds the sum for this block, leaving register 1 at 0.
            ChckSumBuf(15) = CheckSumATmp

            inited = 1
            Return inited

        Catch ex As Exception
            If 0 Then
                MsgBox("InitGetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Delegates to InitDigitalInputScadaNames. Any exception from it is caught here and the sub
    ''' returns normally.
    ''' </summary>
    Public Sub SetDigINLbl(ByVal lblslct As Byte)

        Try
            InitDigitalInputScadaNames()

        Catch ex As Exception
            If 0 Then
                MsgBox("SetDigINLbl : ---> excp: " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Delegates to InitDigitalOutputScadaNames, with exceptions caught the same way as in
    ''' SetDigINLbl.
    ''' </summary>
    Public Sub SetDigOUTLbl(ByVal lblslct As Byte)

        Try

            InitDigitalOutputScadaNames()

        Catch ex As Exception
            If 0 Then
                MsgBox("SetDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Public Sub CrtDigINLbl()
        Try

        Catch ex As Exception
            If 0 Then
                MsgBox("CrtDigINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    Public Sub CrtDigOUTLbl()
        Try

        Catch ex As Exception
            If 0 Then
                MsgBox("CrtDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Sets the digital and sound input counts from DeviceType. For type 2 it also shows the extra
    ''' analog input labels.
    ''' </summary>
    Private Sub IOScdSetForDevice()
        Try
            Select Case DeviceType
                Case 1

                    ' Device type 1 changes only the counts; label visibility keeps whatever state
                    ' it already had.
                    DigINNo = 12
                    SndINNo = 8
                    DigIN_Count_By_Device = 44

                Case 2

                    DigINNo = 8
                    SndINNo = 4

                    DigIN_Count_By_Device = 40
                    ' Shows analog labels 4 to 7 and calc labels 73 to 76. If an array is too
                    ' short, the exception stops the loop with some labels already shown, and the
                    ' Lbl_AnIN_No_IN labels below stay as they were.
                    For I As Integer = 0 To 4 - 1

                        AnINFncShdLbl(4 + I).Visible = True
                        AnINScndValShdLbl(4 + I).Visible = True

                        CalcShdLbl(73 + I).Visible = True

                    Next I

                    Lbl_AnIN_No_IN5.Visible = True
                    Lbl_AnIN_No_IN6.Visible = True
                    Lbl_AnIN_No_IN7.Visible = True
                    Lbl_AnIN_No_IN8.Visible = True

                ' Unknown device types change nothing.
                Case Else
            End Select

        Catch ex As Exception
            If 0 Then
                MsgBox(" IOScdSetForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Enables or disables the standard-2 panel and the four extension digital-input panels
    ''' together, so one flag controls all five.
    ''' </summary>
    Private Sub DigINPageEnblForDevice(ByVal Sts As Boolean)

        Try

            TblLytPnl_DigINStd2Cnfg_Tbl.Enabled = Sts

            TblLytPnl_DigINExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt3Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt4Cnfg_Tbl.Enabled = Sts

        Catch ex As Exception
            If 0 Then
                MsgBox(" DigINPageEnblForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Enables or disables the two extension digital-output panels and the LED output panel
    ''' together.
    ''' </summary>
    Private Sub DigOUTPageEnblForDevice(ByVal Sts As Boolean)

        Try

            TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = Sts

        Catch ex As Exception
            If 0 Then
                MsgBox(" DigOUTPageEnblForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Runs the thirteen page setup routines in a fixed order: standard inputs, extension inputs,
    ''' standard outputs, extension outputs, LED outputs, then sound pages 1 to 8. It has no Try
    ''' block, so an exception from any routine skips the later ones and passes to the caller.
    ''' </summary>
    Private Sub InitCnfgDigIO()

        SetPageStdInConfig()
        SetPageExtInConfig()
        SetPageStdOutConfig()
        SetPageExtOutConfig()
        SetPageLedOutConfig()
        SetPageSnd1Config()
        SetPageSnd2Config()
        SetPageSnd3Config()
        SetPageSnd4Config()
        SetPageSnd5Config()
        SetPageSnd6Config()
        SetPageSnd7Config()
        SetPageSnd8Config()

    End Sub

End Class
End Namespace
