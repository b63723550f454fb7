' Moves one 128-register configuration block between register buffers and the CnfgInStr4Prm
' structure, and adjusts form state for the connected device type. InitSetCnfgInStr4Prm unpacks
' registers 1792 to 1919 from MBRdRegBuf into the structure. InitGetCnfgInStr4Prm packs the same
' layout back into MBWrRegBuf and records a byte sum in ChckSumBuf(15). Both methods stop early
' unless the block's first register holds the 0xAAAA mark. IOScdSetForDevice reads DeviceType to
' set input counts and show extra analog-input labels, so DeviceType and the label arrays must be
' set before it runs.
Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Digital input count: IOScdSetForDevice sets it to 12 for device type 1 and 8 for type 2; any
    ''' other type leaves it unchanged.
    ''' </summary>
    Public DigINNo As Byte
    ''' <summary>
    ''' Set by IOScdSetForDevice to 8 for device type 1 or 4 for type 2.
    ''' </summary>
    Public SndINNo As Byte

    ''' <summary>
    ''' Read by IOScdSetForDevice for device type 2, which needs entries 4 to 7 here and in
    ''' AnINScndValShdLbl, and 73 to 76 in CalcShdLbl. If any are missing, the caught exception ends
    ''' the setup after the counts have already been set.
    ''' </summary>
    Public AnINFncShdLbl() As Label
    Public AnINScndValShdLbl() As Label
    Public CalcShdLbl() As Label

    ''' <summary>
    ''' Chooses the branch in IOScdSetForDevice; only the values 1 and 2 have any effect.
    ''' </summary>
    Public DeviceType As Integer

    ''' <summary>
    ''' Set to 44 for device type 1 and 40 for type 2.
    ''' </summary>
    Public DigIN_Count_By_Device As Int16
    ''' <summary>
    ''' Returns 1 after unpacking, or 0 on a missing mark or a caught exception. Each register holds
    ''' two string bytes, low byte first. Each pair of 21-byte strings shares 21 registers, so the
    ''' middle register of a pair ends the first string and starts the second.
    ''' </summary>
    Private Function InitSetCnfgInStr4Prm() As Byte
        Try
            Dim RegFr As Integer
            Dim IsFCS, I1 As Integer
            InitSetCnfgInStr4Prm = CByte(0)
            RegFr = 1792
            ' Mark and checksum are copied before the mark test, so after a 0 return the structure
            ' still holds the rejected mark.
            CnfgInStr4Prm.BlockInitMark = MBRdRegBuf(RegFr + 0)
            CnfgInStr4Prm.BlockChckSum = MBRdRegBuf(RegFr + 1)
            ' The Boolean result is stored as an Integer, so True becomes -1, which the If treats
            ' as true.
            IsFCS = (CnfgInStr4Prm.BlockInitMark <> &HAAAA)
            If (IsFCS) Then
                Exit Function
            End If
            ' Each pass fills one register's worth of every string. For I1 = 0, register 1794's
            ' low byte goes to DigIN37Str(0) and its high byte to DigIN37Str(1). For I1 = 9,
            ' register 1803 fills bytes 18 and 19.
            For I1 = 0 To 9
                CnfgInStr4Prm.DigIN37Str(2 * I1) = CByte(MBRdRegBuf(RegFr + 2 + I1) And &HFF)
                CnfgInStr4Prm.DigIN37Str(2 * I1 + 1) = CByte((MBRdRegBuf(RegFr + 2 + I1) >> 8) And &HFF)

                ' Second-slot strings start at byte 1 here because byte 0 comes from the shared
                ' register after the loop. For example, register 1805 fills DigIN38Str(1) and
                ' DigIN38Str(2).
                CnfgInStr4Prm.DigIN38Str(2 * I1 + 1) = CByte(MBRdRegBuf(RegFr + 13 + I1) And &HFF)
                CnfgInStr4Prm.DigIN38Str(2 * I1 + 2) = CByte((MBRdRegBuf(RegFr + 13 + I1) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN39Str(2 * I1) = CByte(MBRdRegBuf(RegFr + 23 + I1) And &HFF)
                CnfgInStr4Prm.DigIN39Str(2 * I1 + 1) = CByte((MBRdRegBuf(RegFr + 23 + I1) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN40Str(2 * I1 + 1) = CByte(MBRdRegBuf(RegFr + 34 + I1) And &HFF)
                CnfgInStr4Prm.DigIN40Str(2 * I1 + 2) = CByte((MBRdRegBuf(RegFr + 34 + I1) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN41Str(2 * I1) = CByte(MBRdRegBuf(RegFr + 44 + I1) And &HFF)
                CnfgInStr4Prm.DigIN41Str(2 * I1 + 1) = CByte((MBRdRegBuf(RegFr + 44 + I1) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN42Str(2 * I1 + 1) = CByte(MBRdRegBuf(RegFr + 55 + I1) And &HFF)
                CnfgInStr4Prm.DigIN42Str(2 * I1 + 2) = CByte((MBRdRegBuf(RegFr + 55 + I1) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN43Str(2 * I1) = CByte(MBRdRegBuf(RegFr + 65 + I1) And &HFF)
                CnfgInStr4Prm.DigIN43Str(2 * I1 + 1) = CByte((MBRdRegBuf(RegFr + 65 + I1) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN44Str(2 * I1 + 1) = CByte(MBRdRegBuf(RegFr + 76 + I1) And &HFF)
                CnfgInStr4Prm.DigIN44Str(2 * I1 + 2) = CByte((MBRdRegBuf(RegFr + 76 + I1) >> 8) And &HFF)

                CnfgInStr4Prm.DNSIpConfAddress(2 * I1) = CByte(MBRdRegBuf(RegFr + 86 + I1) And &HFF)
                CnfgInStr4Prm.DNSIpConfAddress(2 * I1 + 1) = CByte((MBRdRegBuf(RegFr + 86 + I1) >> 8) And &HFF)

                CnfgInStr4Prm.DNSMmbrshpAddress(2 * I1 + 1) = CByte(MBRdRegBuf(RegFr + 97 + I1) And &HFF)
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * I1 + 2) = CByte((MBRdRegBuf(RegFr + 97 + I1) >> 8) And &HFF)

                CnfgInStr4Prm.DNSDomainName(2 * I1) = CByte(MBRdRegBuf(RegFr + 107 + I1) And &HFF)
                CnfgInStr4Prm.DNSDomainName(2 * I1 + 1) = CByte((MBRdRegBuf(RegFr + 107 + I1) >> 8) And &HFF)

                CnfgInStr4Prm.DNSUsrNmPassWord(2 * I1 + 1) = CByte(MBRdRegBuf(RegFr + 118 + I1) And &HFF)
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * I1 + 2) = CByte((MBRdRegBuf(RegFr + 118 + I1) >> 8) And &HFF)

            Next I1
            ' Registers 12, 33, 54, 75, 96 and 117 are each split across a pair of strings. The
            ' low byte becomes index 20 of the first string and the high byte becomes index 0 of
            ' the second.
            CnfgInStr4Prm.DigIN37Str(20) = CByte(MBRdRegBuf(RegFr + 12) And &HFF)
            CnfgInStr4Prm.DigIN38Str(0) = CByte((MBRdRegBuf(RegFr + 12) >> 8) And &HFF)

            CnfgInStr4Prm.DigIN39Str(20) = CByte(MBRdRegBuf(RegFr + 33) And &HFF)
            CnfgInStr4Prm.DigIN40Str(0) = CByte((MBRdRegBuf(RegFr + 33) >> 8) And &HFF)

            CnfgInStr4Prm.DigIN41Str(20) = CByte(MBRdRegBuf(RegFr + 54) And &HFF)
            CnfgInStr4Prm.DigIN42Str(0) = CByte((MBRdRegBuf(RegFr + 54) >> 8) And &HFF)

            CnfgInStr4Prm.DigIN43Str(20) = CByte(MBRdRegBuf(RegFr + 75) And &HFF)
            CnfgInStr4Prm.DigIN44Str(0) = CByte((MBRdRegBuf(RegFr + 75) >> 8) And &HFF)

            CnfgInStr4Prm.DNSIpConfAddress(20) = CByte(MBRdRegBuf(RegFr + 96) And &HFF)
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = CByte((MBRdRegBuf(RegFr + 96) >> 8) And &HFF)

            CnfgInStr4Prm.DNSDomainName(20) = CByte(MBRdRegBuf(RegFr + 117) And &HFF)
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = CByte((MBRdRegBuf(RegFr + 117) >> 8) And &HFF)

            InitSetCnfgInStr4Prm = CByte(1)
            Exit Function

        Catch ex As Exception
            If (D710SHOWERROR) Then
                MsgBox("InitSetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitSetCnfgInStr4Prm = CByte(0)
        End Try

    End Function
    ''' <summary>
    ''' Packs CnfgInStr4Prm into MBWrRegBuf using the same register layout that InitSetCnfgInStr4Prm
    ''' reads, then stores a checksum in ChckSumBuf(15). Returns 1 on success, or 0 on a bad mark or
    ''' a caught exception.
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte
        Try
            Dim Kp1 As UInt16
            Dim RegFr, I1 As Integer
            Dim IsFCS As Integer
            InitGetCnfgInStr4Prm = CByte(0)
            RegFr = 1792
            ' The mark and a zeroed register 1 are written before the mark test, so a 0 return
            ' still leaves these two registers set and the rest untouched.
            MBWrRegBuf(RegFr + 0) = CnfgInStr4Prm.BlockInitMark
            MBWrRegBuf(RegFr + 1) = 0
            IsFCS = (CnfgInStr4Prm.BlockInitMark <> &HAAAA)
            If (IsFCS) Then
                Exit Function
            End If
            For I1 = 0 To 9
                ' The low byte is assigned first, then the high byte is added after shifting left
                ' by 8. For example, bytes 0x41 and 0x42 give 0x4241. The masks keep each byte in
                ' its own half, so the addition never carries.
                MBWrRegBuf(RegFr + 2 + I1) = CByte(CnfgInStr4Prm.DigIN37Str(2 * I1) And &HFF)
                MBWrRegBuf(RegFr + 2 + I1) += CUShort((CUShort(CnfgInStr4Prm.DigIN37Str(2 * I1 + 1)) << 8) And &HFF00)

                ' Mirrors the unpacking offset, so second-slot strings are read from index 1
                ' onward here; index 0 goes into the shared register below.
                MBWrRegBuf(RegFr + 13 + I1) = CByte(CnfgInStr4Prm.DigIN38Str(2 * I1 + 1) And &HFF)
                MBWrRegBuf(RegFr + 13 + I1) += CUShort((CUShort(CnfgInStr4Prm.DigIN38Str(2 * I1 + 2)) << 8) And &HFF00)

                MBWrRegBuf(RegFr + 23 + I1) = CByte(CnfgInStr4Prm.DigIN39Str(2 * I1) And &HFF)
                MBWrRegBuf(RegFr + 23 + I1) += CUShort((CUShort(CnfgInStr4Prm.DigIN39Str(2 * I1 + 1)) << 8) And &HFF00)

                MBWrRegBuf(RegFr + 34 + I1) = CByte(CnfgInStr4Prm.DigIN40Str(2 * I1 + 1) And &HFF)
                MBWrRegBuf(RegFr + 34 + I1) += CUShort((CUShort(CnfgInStr4Prm.DigIN40Str(2 * I1 + 2)) << 8) And &HFF00)

                MBWrRegBuf(RegFr + 44 + I1) = CByte(CnfgInStr4Prm.DigIN41Str(2 * I1) And &HFF)
                MBWrRegBuf(RegFr + 44 + I1) += CUShort((CUShort(CnfgInStr4Prm.DigIN41Str(2 * I1 + 1)) << 8) And &HFF00)

                MBWrRegBuf(RegFr + 55 + I1) = CByte(CnfgInStr4Prm.DigIN42Str(2 * I1 + 1) And &HFF)
                MBWrRegBuf(RegFr + 55 + I1) += CUShort((CUShort(CnfgInStr4Prm.DigIN42Str(2 * I1 + 2)) << 8) And &HFF00)

                MBWrRegBuf(RegFr + 65 + I1) = CByte(CnfgInStr4Prm.DigIN43Str(2 * I1) And &HFF)
                MBWrRegBuf(RegFr + 65 + I1) += CUShort((CUShort(CnfgInStr4Prm.DigIN43Str(2 * I1 + 1)) << 8) And &HFF00)

                MBWrRegBuf(RegFr + 76 + I1) = CByte(CnfgInStr4Prm.DigIN44Str(2 * I1 + 1) And &HFF)
                MBWrRegBuf(RegFr + 76 + I1) += CUShort((CUShort(CnfgInStr4Prm.DigIN44Str(2 * I1 + 2)) << 8) And &HFF00)

                MBWrRegBuf(RegFr + 86 + I1) = CByte(CnfgInStr4Prm.DNSIpConfAddress(2 * I1) And &HFF)
                MBWrRegBuf(RegFr + 86 + I1) += CUShort((CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * I1 + 1)) << 8) And &HFF00)

                MBWrRegBuf(RegFr + 97 + I1) = CByte(CnfgInStr4Prm.DNSMmbrshpAddress(2 * I1 + 1) And &HFF)
                MBWrRegBuf(RegFr + 97 + I1) += CUShort((CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * I1 + 2)) << 8) And &HFF00)

                MBWrRegBuf(RegFr + 107 + I1) = CByte(CnfgInStr4Prm.DNSDomainName(2 * I1) And &HFF)
                MBWrRegBuf(RegFr + 107 + I1) += CUShort((CUShort(CnfgInStr4Prm.DNSDomainName(2 * I1 + 1)) << 8) And &HFF00)

                MBWrRegBuf(RegFr + 118 + I1) = CByte(CnfgInStr4Prm.DNSUsrNmPassWord(2 * I1 + 1) And &HFF)
                MBWrRegBuf(RegFr + 118 + I1) += CUShort((CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * I1 + 2)) << 8) And &HFF00)

            Next I1
            ' Rebuilds the shared registers. The first string's byte 20 goes in the low half and
            ' the second string's byte 0 goes in the high half.
            MBWrRegBuf(RegFr + 12) = CByte(CnfgInStr4Prm.DigIN37Str(20) And &HFF)
            MBWrRegBuf(RegFr + 12) += CUShort((CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8) And &HFF00)

            MBWrRegBuf(RegFr + 33) = CByte(CnfgInStr4Prm.DigIN39Str(20) And &HFF)
            MBWrRegBuf(RegFr + 33) += CUShort((CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8) And &HFF00)

            MBWrRegBuf(RegFr + 54) = CByte(CnfgInStr4Prm.DigIN41Str(20) And &HFF)
            MBWrRegBuf(RegFr + 54) += CUShort((CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8) And &HFF00)

            MBWrRegBuf(RegFr + 75) = CByte(CnfgInStr4Prm.DigIN43Str(20) And &HFF)
            MBWrRegBuf(RegFr + 75) += CUShort((CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8) And &HFF00)

            MBWrRegBuf(RegFr + 96) = CByte(CnfgInStr4Prm.DNSIpConfAddress(20) And &HFF)
            MBWrRegBuf(RegFr + 96) += CUShort((CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And &HFF00)

            MBWrRegBuf(RegFr + 117) = CByte(CnfgInStr4Prm.DNSDomainName(20) And &HFF)
            MBWrRegBuf(RegFr + 117) += CUShort((CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And &HFF00)

            ' The checksum is the sum of both bytes of registers 1794 to 1919, which is 126
            ' registers; the mark and checksum registers are left out. The largest possible total,
            ' 126 × 2 × 255 = 64260, fits in a UInt16, so the sum cannot overflow.
            Kp1 = CUShort(0)
            For I1 = 2 To 127
                Kp1 = Kp1 + (MBWrRegBuf(RegFr + I1) And &HFF) + (MBWrRegBuf(RegFr + I1) >> 8)
            Next I1
            ChckSumBuf(15) = Kp1
            InitGetCnfgInStr4Prm = CByte(1)
            Exit Function


        Catch ex As Exception
            If (D710SHOWERROR) Then
                MsgBox("InitGetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgInStr4Prm = CByte(0)
        End Try
    End Function
    ''' <summary>
    ''' Forwards to InitDigitalInputScadaNames and shows any exception only when D710SHOWERROR is
    ''' set.
    ''' </summary>
    Public Sub SetDigINLbl(ByVal lblslct As Byte)
        Try
            InitDigitalInputScadaNames()

        Catch ex As Exception
            If (D710SHOWERROR) Then
                MsgBox("SetDigINLbl : ---> excp: " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Forwards to InitDigitalOutputScadaNames, with the same error reporting as SetDigINLbl.
    ''' </summary>
    Public Sub SetDigOUTLbl(ByVal lblslct As Byte)
        Try
            InitDigitalOutputScadaNames()

        Catch ex As Exception
            If (D710SHOWERROR) Then
                MsgBox("SetDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    Public Sub CrtDigINLbl()
        Try


        Catch ex As Exception
            If (D710SHOWERROR) Then
                MsgBox("CrtDigINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    Public Sub CrtDigOUTLbl()
        Try


        Catch ex As Exception
            If (D710SHOWERROR) Then
                MsgBox("CrtDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Sets the input counts from DeviceType. Type 2 also makes analog inputs 5 to 8 visible, along
    ''' with their function, secondary-value and calculation labels. Type 1 changes no visibility,
    ''' and any other value changes nothing.
    ''' </summary>
    Private Sub IOScdSetForDevice()
        Dim I1 As Integer
        Try
            Select Case DeviceType
                Case 1
                    DigINNo = CByte(12)
                    SndINNo = CByte(8)
                    DigIN_Count_By_Device = 44
                Case 2
                    DigINNo = CByte(8)
                    SndINNo = CByte(4)
                    DigIN_Count_By_Device = 40

                    ' Label indices 4 to 7 go with analog inputs 5 to 8, and CalcShdLbl uses 73 to
                    ' 76 for the same four inputs.
                    For I1 = 0 To 3
                        AnINFncShdLbl(4 + I1).Visible = True
                        AnINScndValShdLbl(4 + I1).Visible = True
                        CalcShdLbl(73 + I1).Visible = True
                    Next
                    Lbl_AnIN_No_IN5.Visible = True
                    Lbl_AnIN_No_IN6.Visible = True
                    Lbl_AnIN_No_IN7.Visible = True
                    Lbl_AnIN_No_IN8.Visible = True

            End Select
        Catch ex As Exception
            If (D710SHOWERROR) Then
                MsgBox(" IOScdSetForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Enables or disables all five digital-input configuration tables together.
    ''' </summary>
    Private Sub DigINPageEnblForDevice(ByVal Sts As Boolean)
        Try
            TblLytPnl_DigINStd2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt3Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt4Cnfg_Tbl.Enabled = Sts

        Catch ex As Exception
            If (D710SHOWERROR) Then
                MsgBox(" DigINPageEnblForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Enables or disables the three digital-output and LED configuration tables together.
    ''' </summary>
    Private Sub DigOUTPageEnblForDevice(ByVal Sts As Boolean)
        Try
            TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = Sts
        Catch ex As Exception
            If (D710SHOWERROR) Then
                MsgBox(" DigOUTPageEnblForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Runs each page setup routine in a fixed order. There is no handler here, so an exception in
    ''' any routine skips the rest and reaches the caller.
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
