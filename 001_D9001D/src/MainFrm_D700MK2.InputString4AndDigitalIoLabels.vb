' Copies a block of configuration strings between register buffers and the CnfgInStr4Prm
' structure, and adapts the digital and analog I/O screens to the selected device type.
' InitSetCnfgInStr4Prm unpacks 128 registers starting at 1792 from MBVariable.MBRdRegBuf into
' 21-byte strings. InitGetCnfgInStr4Prm packs those strings back into MBVariable.MBWrRegBuf with
' the same layout and records a byte checksum in ChckSumBuf(15). Both transfer data only when the
' block's init mark is &HAAAA. IOScdSetForDevice reads DeviceType, so DeviceType and the label
' arrays must be set before it runs.
Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Digital input count for the current device: IOScdSetForDevice sets 12 for enD9001D and 8 for
    ''' enD9001T, and any other type leaves the earlier value.
    ''' </summary>
    Public DigINNo As Byte
    ''' <summary>
    ''' IOScdSetForDevice indexes elements 4 to 7 here and in AnINScndValShdLbl, so both arrays need
    ''' at least 8 filled entries before it runs.
    ''' </summary>
    Public AnINFncShdLbl() As Label
    Public AnINScndValShdLbl() As Label
    ''' <summary>
    ''' Elements 73 to 76 are made visible for enD9001T, so this array needs at least 77 filled
    ''' entries.
    ''' </summary>
    Public CalcShdLbl() As Label
    ''' <summary>
    ''' Compared with ConfigEnumrtr.enDeviceType values in IOScdSetForDevice and must be assigned
    ''' before that call.
    ''' </summary>
    Public DeviceType As Integer
    ''' <summary>
    ''' Total digital input count for the device: 44 for enD9001D and 40 for enD9001T.
    ''' </summary>
    Public DigIN_Count_By_Device As Int16

    ''' <summary>
    ''' Fills CnfgInStr4Prm from the read buffer and returns 1 on success, or 0 when the init mark
    ''' does not match or an exception occurs.
    ''' </summary>
    Private Function InitSetCnfgInStr4Prm() As Byte
        Dim i, j As Integer
        Dim return_struct_init As Byte

        Try
            return_struct_init = 0
            ' Base register of the block, which spans registers j+0 to j+127: the mark, the
            ' checksum, then 126 registers holding six pairs of 21-byte strings.
            j = 1792
            CnfgInStr4Prm.BlockInitMark = MBVariable.MBRdRegBuf(j + 0)
            CnfgInStr4Prm.BlockChckSum = MBVariable.MBRdRegBuf(j + 1)
            ' On a mismatch the method returns before any string is touched, so the structure
            ' keeps its earlier string contents.
            If (CnfgInStr4Prm.BlockInitMark <> &HAAAA) Then
                Return return_struct_init
            End If

            ' Each register carries two bytes, low byte first; for example a value of &H4142 at
            ' j+2 gives DigIN37Str(0) = &H42 and DigIN37Str(1) = &H41.
            For i = 0 To 9
                CnfgInStr4Prm.DigIN37Str(2 * i + 0) = MBVariable.MBRdRegBuf(j + 2 + i) And &HFF
                CnfgInStr4Prm.DigIN37Str(2 * i + 1) = (MBVariable.MBRdRegBuf(j + 2 + i) >> 8) And &HFF
                ' The second string of a pair starts one byte later, because its byte 0 sits in
                ' the high half of the register shared with the first string's byte 20.
                CnfgInStr4Prm.DigIN38Str(2 * i + 1) = MBVariable.MBRdRegBuf(j + 13 + i) And &HFF
                CnfgInStr4Prm.DigIN38Str(2 * i + 2) = (MBVariable.MBRdRegBuf(j + 13 + i) >> 8) And &HFF
                CnfgInStr4Prm.DigIN39Str(2 * i + 0) = MBVariable.MBRdRegBuf(j + 23 + i) And &HFF
                CnfgInStr4Prm.DigIN39Str(2 * i + 1) = (MBVariable.MBRdRegBuf(j + 23 + i) >> 8) And &HFF
                CnfgInStr4Prm.DigIN40Str(2 * i + 1) = MBVariable.MBRdRegBuf(j + 34 + i) And &HFF
                CnfgInStr4Prm.DigIN40Str(2 * i + 2) = (MBVariable.MBRdRegBuf(j + 34 + i) >> 8) And &HFF
                CnfgInStr4Prm.DigIN41Str(2 * i + 0) = MBVariable.MBRdRegBuf(j + 44 + i) And &HFF
                CnfgInStr4Prm.DigIN41Str(2 * i + 1) = (MBVariable.MBRdRegBuf(j + 44 + i) >> 8) And &HFF
                CnfgInStr4Prm.DigIN42Str(2 * i + 1) = MBVariable.MBRdRegBuf(j + 55 + i) And &HFF
                CnfgInStr4Prm.DigIN42Str(2 * i + 2) = (MBVariable.MBRdRegBuf(j + 55 + i) >> 8) And &HFF
                CnfgInStr4Prm.DigIN43Str(2 * i + 0) = MBVariable.MBRdRegBuf(j + 65 + i) And &HFF
                CnfgInStr4Prm.DigIN43Str(2 * i + 1) = (MBVariable.MBRdRegBuf(j + 65 + i) >> 8) And &HFF
                CnfgInStr4Prm.DigIN44Str(2 * i + 1) = MBVariable.MBRdRegBuf(j + 76 + i) And &HFF
                CnfgInStr4Prm.DigIN44Str(2 * i + 2) = (MBVariable.MBRdRegBuf(j + 76 + i) >> 8) And &HFF

                ' The four DNS strings use the same paired scheme, in registers j+86 to j+127.
                CnfgInStr4Prm.DNSIpConfAddress(2 * i + 0) = MBVariable.MBRdRegBuf(j + 86 + i) And &HFF
                CnfgInStr4Prm.DNSIpConfAddress(2 * i + 1) = (MBVariable.MBRdRegBuf(j + 86 + i) >> 8) And &HFF
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 1) = (MBVariable.MBRdRegBuf(j + 97 + i)) And &HFF
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 2) = (MBVariable.MBRdRegBuf(j + 97 + i) >> 8) And &HFF
                CnfgInStr4Prm.DNSDomainName(2 * i + 0) = MBVariable.MBRdRegBuf(j + 107 + i) And &HFF
                CnfgInStr4Prm.DNSDomainName(2 * i + 1) = (MBVariable.MBRdRegBuf(j + 107 + i) >> 8) And &HFF
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 1) = (MBVariable.MBRdRegBuf(j + 118 + i)) And &HFF
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 2) = (MBVariable.MBRdRegBuf(j + 118 + i) >> 8) And &HFF
            Next
            ' Each pair of 21-byte strings fills 21 registers exactly; here register j+12 holds
            ' DigIN37Str(20) in its low byte and DigIN38Str(0) in its high byte.
            CnfgInStr4Prm.DigIN37Str(20) = MBVariable.MBRdRegBuf(j + 12) And &HFF
            CnfgInStr4Prm.DigIN38Str(0) = (MBVariable.MBRdRegBuf(j + 12) >> 8) And &HFF
            CnfgInStr4Prm.DigIN39Str(20) = MBVariable.MBRdRegBuf(j + 33) And &HFF
            CnfgInStr4Prm.DigIN40Str(0) = (MBVariable.MBRdRegBuf(j + 33) >> 8) And &HFF
            CnfgInStr4Prm.DigIN41Str(20) = MBVariable.MBRdRegBuf(j + 54) And &HFF
            CnfgInStr4Prm.DigIN42Str(0) = (MBVariable.MBRdRegBuf(j + 54) >> 8) And &HFF
            CnfgInStr4Prm.DigIN43Str(20) = MBVariable.MBRdRegBuf(j + 75) And &HFF
            CnfgInStr4Prm.DigIN44Str(0) = (MBVariable.MBRdRegBuf(j + 75) >> 8) And &HFF
            CnfgInStr4Prm.DNSIpConfAddress(20) = MBVariable.MBRdRegBuf(j + 96) And &HFF
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = (MBVariable.MBRdRegBuf(j + 96) >> 8) And &HFF
            CnfgInStr4Prm.DNSDomainName(20) = MBVariable.MBRdRegBuf(j + 117) And &HFF
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = (MBVariable.MBRdRegBuf(j + 117) >> 8) And &HFF
            return_struct_init = 1

            Return return_struct_init
        Catch ex As Exception
            ' The message box appears only when SilentExcpFlg is True; otherwise the failure is
            ' reported only through the 0 result.
            If SilentExcpFlg = True Then
                MsgBox("InitSetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Packs CnfgInStr4Prm into the write buffer using the layout InitSetCnfgInStr4Prm reads, so
    ''' the two must change together; returns 1 on success and 0 on mark mismatch or exception.
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte
        Dim i, j As Integer
        Dim return_struct_init As Byte
        Dim temp_chck_sum As UInt16

        Try
            return_struct_init = 0
            j = 1792
            MBVariable.MBWrRegBuf(j + 0) = CnfgInStr4Prm.BlockInitMark
            ' The checksum register is written as 0, and the real sum goes to ChckSumBuf(15)
            ' instead.
            MBVariable.MBWrRegBuf(j + 1) = 0
            ' Registers j and j+1 are already written even when this check fails, but no string
            ' register is.
            If (CnfgInStr4Prm.BlockInitMark <> &HAAAA) Then
                Return return_struct_init
            End If

            For i = 0 To 9
                MBVariable.MBWrRegBuf(j + 2 + i) = CUInt(CnfgInStr4Prm.DigIN37Str(2 * i + 0) And &HFF)
                ' The high byte is shifted into bits 8 to 15: DigIN37Str(1) = &H41 adds &H4100 to
                ' the low byte already stored.
                MBVariable.MBWrRegBuf(j + 2 + i) += CUInt((CUShort(CnfgInStr4Prm.DigIN37Str(2 * i + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(j + 13 + i) = CUInt(CnfgInStr4Prm.DigIN38Str(2 * i + 1) And &HFF)
                MBVariable.MBWrRegBuf(j + 13 + i) += CUInt((CUShort(CnfgInStr4Prm.DigIN38Str(2 * i + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(j + 23 + i) = CUInt(CnfgInStr4Prm.DigIN39Str(2 * i + 0) And &HFF)
                MBVariable.MBWrRegBuf(j + 23 + i) += CUInt((CUShort(CnfgInStr4Prm.DigIN39Str(2 * i + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(j + 34 + i) = CUInt(CnfgInStr4Prm.DigIN40Str(2 * i + 1) And &HFF)
                MBVariable.MBWrRegBuf(j + 34 + i) += CUInt((CUShort(CnfgInStr4Prm.DigIN40Str(2 * i + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(j + 44 + i) = CUInt(CnfgInStr4Prm.DigIN41Str(2 * i + 0) And &HFF)
                MBVariable.MBWrRegBuf(j + 44 + i) += CUInt((CUShort(CnfgInStr4Prm.DigIN41Str(2 * i + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(j + 55 + i) = CUInt(CnfgInStr4Prm.DigIN42Str(2 * i + 1) And &HFF)
                MBVariable.MBWrRegBuf(j + 55 + i) += CUInt((CUShort(CnfgInStr4Prm.DigIN42Str(2 * i + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(j + 65 + i) = CUInt(CnfgInStr4Prm.DigIN43Str(2 * i + 0) And &HFF)
                MBVariable.MBWrRegBuf(j + 65 + i) += CUInt((CUShort(CnfgInStr4Prm.DigIN43Str(2 * i + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(j + 76 + i) = CUInt(CnfgInStr4Prm.DigIN44Str(2 * i + 1) And &HFF)
                MBVariable.MBWrRegBuf(j + 76 + i) += CUInt((CUShort(CnfgInStr4Prm.DigIN44Str(2 * i + 2)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf(j + 86 + i) = CUInt(CnfgInStr4Prm.DNSIpConfAddress(2 * i + 0) And &HFF)
                MBVariable.MBWrRegBuf(j + 86 + i) += CUInt((CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * i + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(j + 97 + i) = CUInt(CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 1) And &HFF)
                MBVariable.MBWrRegBuf(j + 97 + i) += CUInt((CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(j + 107 + i) = CUInt(CnfgInStr4Prm.DNSDomainName(2 * i + 0) And &HFF)
                MBVariable.MBWrRegBuf(j + 107 + i) += CUInt((CUShort(CnfgInStr4Prm.DNSDomainName(2 * i + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(j + 118 + i) = CUInt(CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 1) And &HFF)
                MBVariable.MBWrRegBuf(j + 118 + i) += CUInt((CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 2)) << 8) And &HFF00)

            Next

            ' The shared boundary registers are rebuilt here, outside the loop, so each string's
            ' final byte and the next string's first byte land in one register.
            MBVariable.MBWrRegBuf(j + 12) = CUInt(CnfgInStr4Prm.DigIN37Str(20) And &HFF)
            MBVariable.MBWrRegBuf(j + 12) += CUInt((CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(j + 33) = CUInt(CnfgInStr4Prm.DigIN39Str(20) And &HFF)
            MBVariable.MBWrRegBuf(j + 33) += CUInt((CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(j + 54) = CUInt(CnfgInStr4Prm.DigIN41Str(20) And &HFF)
            MBVariable.MBWrRegBuf(j + 54) += CUInt((CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(j + 75) = CUInt(CnfgInStr4Prm.DigIN43Str(20) And &HFF)
            MBVariable.MBWrRegBuf(j + 75) += CUInt((CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(j + 96) = CUInt(CnfgInStr4Prm.DNSIpConfAddress(20) And &HFF)
            MBVariable.MBWrRegBuf(j + 96) += CUInt((CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(j + 117) = CUInt(CnfgInStr4Prm.DNSDomainName(20) And &HFF)
            MBVariable.MBWrRegBuf(j + 117) += CUInt((CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And &HFF00)

            ' Checksum covers registers j+2 to j+127 and adds the low and high byte of each; the
            ' largest sum, 126 × 2 × 255 = 64260, fits in a UInt16.
            temp_chck_sum = 0

            For i = 2 To 127
                ' Each register holds at most &HFFFF here, since it was built from two masked
                ' bytes, so shifting by 8 gives just the high byte.
                temp_chck_sum = temp_chck_sum + (MBVariable.MBWrRegBuf(j + i) And &HFF) + (MBVariable.MBWrRegBuf(j + i) >> 8)
            Next
            ChckSumBuf(15) = temp_chck_sum
            return_struct_init = 1

            Return return_struct_init
        Catch ex As Exception
            If SilentExcpFlg = True Then
                MsgBox("InitGetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the digital input names through InitDigitalInputScadaNames and reports any
    ''' exception in a message box only when SilentExcpFlg is True.
    ''' </summary>
    Public Sub SetDigINLbl(ByVal lblslct As Byte)
        Try
            Call InitDigitalInputScadaNames()
        Catch ex As Exception
            If SilentExcpFlg = True Then
                MsgBox("SetDigINLbl : ---> excp: " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the digital output names through InitDigitalOutputScadaNames and handles exceptions
    ''' in the same way as SetDigINLbl.
    ''' </summary>
    Public Sub SetDigOUTLbl(ByVal lblslct As Byte)
        Try
            Call InitDigitalOutputScadaNames()
        Catch ex As Exception
            If SilentExcpFlg = True Then
                MsgBox("SetDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Public Sub CrtDigINLbl()

        Try

        Catch ex As Exception
            If SilentExcpFlg = True Then
                MsgBox("CrtDigINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Public Sub CrtDigOUTLbl()


        Try

        Catch ex As Exception
            If SilentExcpFlg = True Then
                MsgBox("CrtDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets input counts from DeviceType and, for enD9001T, shows the extra analog input labels;
    ''' any type not listed changes nothing.
    ''' </summary>
    Private Sub IOScdSetForDevice()
        Dim i As Integer
        Try
            Select Case DeviceType
                Case ConfigEnumrtr.enDeviceType.enD9001D
                    DigINNo = 12
                    SndINNo = 8
                    ' The enD9001D branch touches no label visibility, so labels already shown
                    ' from an earlier enD9001T call stay visible.
                    DigIN_Count_By_Device = 44



                Case ConfigEnumrtr.enDeviceType.enD9001T
                    DigINNo = 8
                    SndINNo = 4
                    DigIN_Count_By_Device = 40

                    ' Loop indices i = 0 to 3 reach AnINFncShdLbl and AnINScndValShdLbl 4 to 7,
                    ' and CalcShdLbl 73 to 76; a missing entry throws and lands in the catch
                    ' block.
                    For i = 0 To 3
                        AnINFncShdLbl(4 + i).Visible = True
                        AnINScndValShdLbl(4 + i).Visible = True
                        CalcShdLbl(73 + i).Visible = True
                    Next i
                    Lbl_AnIN_No_IN5.Visible = True
                    Lbl_AnIN_No_IN6.Visible = True
                    Lbl_AnIN_No_IN7.Visible = True
                    Lbl_AnIN_No_IN8.Visible = True

            End Select


        Catch ex As Exception
            If SilentExcpFlg = True Then
                MsgBox(" IOScdSetForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Enables or disables the five digital input table panels together based on Sts; an exception
    ''' stops the remaining assignments.
    ''' </summary>
    Private Sub DigINPageEnblForDevice(ByVal Sts As Boolean)
        Try

            TblLytPnl_DigINStd2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt3Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt4Cnfg_Tbl.Enabled = Sts



        Catch ex As Exception
            If SilentExcpFlg = True Then
                MsgBox(" DigINPageEnblForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables the three digital output and LED table panels together, in the same way
    ''' as DigINPageEnblForDevice.
    ''' </summary>
    Private Sub DigOUTPageEnblForDevice(ByVal Sts As Boolean)
        Try

            TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = Sts



        Catch ex As Exception
            If SilentExcpFlg = True Then
                MsgBox(" DigOUTPageEnblForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs the page setup routines in a fixed order: inputs first, then outputs, LEDs and the
    ''' eight Snd pages; there is no handler here, so an exception from any call skips the rest and
    ''' reaches the caller.
    ''' </summary>
    Private Sub InitCnfgDigIO()
        Call SetPageStdInConfig()
        Call SetPageExtInConfig()

        Call SetPageStdOutConfig()
        Call SetPageExtOutConfig()
        Call SetPageLedOutConfig()
        Call SetPageSnd1Config()
        Call SetPageSnd2Config()
        Call SetPageSnd3Config()
        Call SetPageSnd4Config()
        Call SetPageSnd5Config()
        Call SetPageSnd6Config()
        Call SetPageSnd7Config()
        Call SetPageSnd8Config()
    End Sub

End Class
End Namespace
