' Moves a configuration block between Modbus register buffers and the CnfgInStr4Prm structure,
' starting at register &H700, and adds small helpers for the digital I/O configuration screens.
' InitSetCnfgInStr4Prm unpacks a read block into twelve byte arrays. InitGetCnfgInStr4Prm packs
' those arrays back into the write buffer and computes a byte checksum. Both use the same layout:
' an init mark, a checksum register, then the arrays packed two bytes per register. The other
' routines refresh input and output labels, set input counts from DeviceType, enable or disable
' configuration table panels, and call the page setup routines in a fixed order.
Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    '' MODBUS COMMUNICATION 36-03-03-2021 

    Public DigIN_Count_By_Device As Int16

#Region "------------------------- Digital Block 4 param Regs Init Read/Write Section ---------------------------------"
    '' DigIN + DigOut + Led :: 19-11-2021 
    Private Function InitSetCnfgInStr4Prm() As Byte

        Dim i, j As Integer
        Dim initsets As Byte = 0
        ' All offsets below are relative to register &H700. Offset 0 holds the init mark, offset 1
        ' a checksum, and the twelve byte arrays fill offsets 2 to 127 (&H7F).
        j = &H700
        Try
            CnfgInStr4Prm.BlockInitMark = MBRdRegBuf(j + 0)
            CnfgInStr4Prm.BlockChckSum = MBRdRegBuf(j + 1)
            ' Without the &HAAAA mark the block is treated as uninitialised: nothing is unpacked,
            ' the arrays keep their previous contents and 0 is returned. The checksum read into
            ' BlockChckSum is not compared against anything here.
            If CnfgInStr4Prm.BlockInitMark <> &HAAAA Then Return initsets

            '------------- Strcture buffer initialisaztion with registers -----  
            For i = 0 To 9
                ' Each register carries two bytes, low byte first. The arrays come in pairs of 21
                ' bytes each, and a pair shares 21 registers. The first array of a pair takes
                ' bytes 0 to 19 from ten registers; for D37 these are offsets 2 to 11.
                CnfgInStr4Prm.DigIN37Str(2 * i + 0) = (MBRdRegBuf(j + 2 + i) And &HFF) '' *** D37 *** 
                CnfgInStr4Prm.DigIN37Str(2 * i + 1) = (MBRdRegBuf(j + 2 + i) >> 8) And &HFF

                ' The second array of a pair is shifted by one byte because its byte 0 lives in a
                ' shared register. For i = 0, offset 13 gives DigIN38Str(1) from its low byte and
                ' DigIN38Str(2) from its high byte. For i = 9, offset 22 gives bytes 19 and 20.
                CnfgInStr4Prm.DigIN38Str(2 * (i + 1) - 1) = (MBRdRegBuf(j + 13 + i) And &HFF) '' *** D38 ***
                CnfgInStr4Prm.DigIN38Str(2 * (i + 1) + 0) = (MBRdRegBuf(j + 13 + i) >> 8) And &HFF  ''

                CnfgInStr4Prm.DigIN39Str(2 * i + 0) = (MBRdRegBuf(j + 23 + i) And &HFF) '' *** D39 *** 
                CnfgInStr4Prm.DigIN39Str(2 * i + 1) = (MBRdRegBuf(j + 23 + i) >> 8) And &HFF

                CnfgInStr4Prm.DigIN40Str(2 * (i + 1) - 1) = (MBRdRegBuf(j + 34 + i) And &HFF) '' *** D40 ***
                CnfgInStr4Prm.DigIN40Str(2 * (i + 1) + 0) = (MBRdRegBuf(j + 34 + i) >> 8) And &HFF '' 

                CnfgInStr4Prm.DigIN41Str(2 * i + 0) = (MBRdRegBuf(j + 44 + i) And &HFF) '' *** D41 *** 
                CnfgInStr4Prm.DigIN41Str(2 * i + 1) = (MBRdRegBuf(j + 44 + i) >> 8) And &HFF

                CnfgInStr4Prm.DigIN42Str(2 * (i + 1) - 1) = (MBRdRegBuf(j + 55 + i) And &HFF) '' *** D42 ***
                CnfgInStr4Prm.DigIN42Str(2 * (i + 1) + 0) = (MBRdRegBuf(j + 55 + i) >> 8) And &HFF '' 

                CnfgInStr4Prm.DigIN43Str(2 * i + 0) = (MBRdRegBuf(j + 65 + i) And &HFF) '' *** D43 *** 
                CnfgInStr4Prm.DigIN43Str(2 * i + 1) = (MBRdRegBuf(j + 65 + i) >> 8) And &HFF

                CnfgInStr4Prm.DigIN44Str(2 * (i + 1) - 1) = (MBRdRegBuf(j + 76 + i) And &HFF) '' *** D44 ***
                CnfgInStr4Prm.DigIN44Str(2 * (i + 1) + 0) = (MBRdRegBuf(j + 76 + i) >> 8) And &HFF '' 

                ' The DNS arrays use the same pairing at offsets 86 to 127: IP config pairs with
                ' membership, and domain name pairs with user name/password.
                CnfgInStr4Prm.DNSIpConfAddress(2 * i + 0) = (MBRdRegBuf(j + 86 + i) And &HFF) '' *** DNS IP CONFIG *** 
                CnfgInStr4Prm.DNSIpConfAddress(2 * i + 1) = (MBRdRegBuf(j + 86 + i) >> 8) And &HFF

                CnfgInStr4Prm.DNSMmbrshpAddress(2 * (i + 1) - 1) = (MBRdRegBuf(j + 97 + i) And &HFF) '' *** DNS *** MMBRSHP ***
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * (i + 1) + 0) = (MBRdRegBuf(j + 97 + i) >> 8) And &HFF '' 

                CnfgInStr4Prm.DNSDomainName(2 * i + 0) = (MBRdRegBuf(j + 107 + i) And &HFF) '' *** DOMAIN NAME *** 
                CnfgInStr4Prm.DNSDomainName(2 * i + 1) = (MBRdRegBuf(j + 107 + i) >> 8) And &HFF

                CnfgInStr4Prm.DNSUsrNmPassWord(2 * (i + 1) - 1) = (MBRdRegBuf(j + 118 + i) And &HFF) '' *** USER NM *** PASSWORD ***
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * (i + 1) + 0) = (MBRdRegBuf(j + 118 + i) >> 8) And &HFF '' 
            Next
            '102
            CnfgInStr4Prm.DigIN37Str(2 * i) = (MBRdRegBuf(j + 12) And &HFF) '' *** D37 *** 
            ' After the loop i is 10, so 2 * i addresses byte 20, the last byte of the first
            ' array. In each shared register (offsets 12, 33, 54, 75, 96, 117) the low byte ends
            ' the first array and the high byte is byte 0 of its partner.
            CnfgInStr4Prm.DigIN38Str(0) = (MBRdRegBuf(j + 12) >> 8) And &HFF  '
            'end 33 bytes
            CnfgInStr4Prm.DigIN39Str(2 * i) = (MBRdRegBuf(j + 33) And &HFF) '' *** D39 *** 
            CnfgInStr4Prm.DigIN40Str(0) = (MBRdRegBuf(j + 33) >> 8) And &HFF '' 

            CnfgInStr4Prm.DigIN41Str(2 * i) = (MBRdRegBuf(j + 54) And &HFF) '' *** D41 *** 
            CnfgInStr4Prm.DigIN42Str(0) = (MBRdRegBuf(j + 54) >> 8) And &HFF '' 

            CnfgInStr4Prm.DigIN43Str(2 * i) = (MBRdRegBuf(j + 75) And &HFF) '' *** D43 *** 
            CnfgInStr4Prm.DigIN44Str(0) = (MBRdRegBuf(j + 75) >> 8) And &HFF '' 

            CnfgInStr4Prm.DNSIpConfAddress(2 * i) = (MBRdRegBuf(j + 96) And &HFF) '' *** DNS IP CONFIG *** 
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = (MBRdRegBuf(j + 96) >> 8) And &HFF '' 

            CnfgInStr4Prm.DNSDomainName(2 * i) = (MBRdRegBuf(j + 117) And &HFF) '' *** DOMAIN NAME *** 
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = (MBRdRegBuf(j + 117) >> 8) And &HFF '' 

            ' 1 means the structure was refreshed from the read buffer. If any array is shorter
            ' than 21 bytes, an index exception is caught and 0 is returned, possibly after a
            ' partial copy.
            initsets = 1
            Return initsets
        Catch ex As Exception
            ' If False keeps the message box from ever showing, so a failure is visible only as
            ' the 0 return value.
            If False Then MsgBox("InitSetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Mirrors InitSetCnfgInStr4Prm, packing the structure into MBWrRegBuf at the same offsets and
    ''' with the same pair layout. A layout change in one function must be made in the other.
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte
        Dim i, j As Integer
        Dim CheckSum As UInt16
        Dim InitGets As Byte = 0
        j = &H700
        Try

            MBWrRegBuf(j + 0) = CnfgInStr4Prm.BlockInitMark
            MBWrRegBuf(j + 1) = 0
            ' The mark is written even when it is not &HAAAA. In that case no data registers are
            ' filled and 0 is returned.
            If CnfgInStr4Prm.BlockInitMark <> &HAAAA Then Return InitGets


            '------------- Strcture buffer initialisaztion with registers -----  
            For i = 0 To 9
                MBWrRegBuf(j + 2 + i) = CnfgInStr4Prm.DigIN37Str(2 * i + 0) And &HFF '''' ** D37 **** 
                ' The even-index byte goes in the low half and the next byte is shifted into bits
                ' 8 to 15. For example, bytes &H41 and &H42 give &H4241.
                MBWrRegBuf(j + 2 + i) += ((CUShort(CnfgInStr4Prm.DigIN37Str(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(j + 13 + i) = CnfgInStr4Prm.DigIN38Str(2 * (i + 1) - 1) And &HFF '' ** D38 *** 
                MBWrRegBuf(j + 13 + i) += ((CUShort(CnfgInStr4Prm.DigIN38Str(2 * (i + 1) + 0)) << 8) And &HFF00) ''

                MBWrRegBuf(j + 23 + i) = CnfgInStr4Prm.DigIN39Str(2 * i + 0) And &HFF '''' ** D39 **** 
                MBWrRegBuf(j + 23 + i) += ((CUShort(CnfgInStr4Prm.DigIN39Str(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(j + 34 + i) = CnfgInStr4Prm.DigIN40Str(2 * (i + 1) - 1) And &HFF '' ** D40 *** 
                MBWrRegBuf(j + 34 + i) += ((CUShort(CnfgInStr4Prm.DigIN40Str(2 * (i + 1) + 0)) << 8) And &HFF00) ''

                MBWrRegBuf(j + 44 + i) = CnfgInStr4Prm.DigIN41Str(2 * i + 0) And &HFF '''' ** D41 **** 
                MBWrRegBuf(j + 44 + i) += ((CUShort(CnfgInStr4Prm.DigIN41Str(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(j + 55 + i) = CnfgInStr4Prm.DigIN42Str(2 * (i + 1) - 1) And &HFF '' ** D42 *** 
                MBWrRegBuf(j + 55 + i) += ((CUShort(CnfgInStr4Prm.DigIN42Str(2 * (i + 1) + 0)) << 8) And &HFF00) ''

                MBWrRegBuf(j + 65 + i) = CnfgInStr4Prm.DigIN43Str(2 * i + 0) And &HFF '''' ** D43 **** 
                MBWrRegBuf(j + 65 + i) += ((CUShort(CnfgInStr4Prm.DigIN43Str(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(j + 76 + i) = CnfgInStr4Prm.DigIN44Str(2 * (i + 1) - 1) And &HFF '' ** D44 *** 
                MBWrRegBuf(j + 76 + i) += ((CUShort(CnfgInStr4Prm.DigIN44Str(2 * (i + 1) + 0)) << 8) And &HFF00) ''

                MBWrRegBuf(j + 86 + i) = CnfgInStr4Prm.DNSIpConfAddress(2 * i + 0) And &HFF '''' ** DNS IP CONFIG **** 
                MBWrRegBuf(j + 86 + i) += ((CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(j + 97 + i) = CnfgInStr4Prm.DNSMmbrshpAddress(2 * (i + 1) - 1) And &HFF '' ** DNS *** MMBRSHP ***
                MBWrRegBuf(j + 97 + i) += ((CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * (i + 1) + 0)) << 8) And &HFF00) ''

                MBWrRegBuf(j + 107 + i) = CnfgInStr4Prm.DNSDomainName(2 * i + 0) And &HFF '''' ** DOMAIN NAME *** 
                MBWrRegBuf(j + 107 + i) += ((CUShort(CnfgInStr4Prm.DNSDomainName(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(j + 118 + i) = CnfgInStr4Prm.DNSUsrNmPassWord(2 * (i + 1) - 1) And &HFF '' ** USER NM *** PASSWORD ***
                MBWrRegBuf(j + 118 + i) += ((CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * (i + 1) + 0)) << 8) And &HFF00) ''
            Next

            ' i is 10 after the loop, so byte 20 of each first array is combined with byte 0 of
            ' its partner in the shared register.
            MBWrRegBuf(j + 12) = CnfgInStr4Prm.DigIN37Str(2 * i + 0) And &HFF '''' ** D37 ****
            MBWrRegBuf(j + 12) += ((CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8) And &HFF00)

            MBWrRegBuf(j + 33) = CnfgInStr4Prm.DigIN39Str(2 * i + 0) And &HFF '''' ** D39 ****
            MBWrRegBuf(j + 33) += ((CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8) And &HFF00)

            MBWrRegBuf(j + 54) = CnfgInStr4Prm.DigIN41Str(2 * i + 0) And &HFF '''' ** D41 ****
            MBWrRegBuf(j + 54) += ((CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8) And &HFF00)

            MBWrRegBuf(j + 75) = CnfgInStr4Prm.DigIN43Str(2 * i + 0) And &HFF '''' ** D43 ****
            MBWrRegBuf(j + 75) += ((CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8) And &HFF00)

            MBWrRegBuf(j + 96) = CnfgInStr4Prm.DNSIpConfAddress(2 * i + 0) And &HFF '''' ** DNS IP CONFIG ****
            MBWrRegBuf(j + 96) += ((CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And &HFF00)

            MBWrRegBuf(j + 117) = CnfgInStr4Prm.DNSDomainName(2 * i + 0) And &HFF '''' ** DOMAIN NAME ****
            MBWrRegBuf(j + 117) += ((CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And &HFF00)

            CheckSum = 0
            ' Sums both bytes of every data register from offset 2 to 127, leaving out the mark
            ' and checksum registers. The largest possible total, 126 × 2 × 255 = 64260, fits in a
            ' UInt16, so the sum cannot overflow.
            For i = 2 To &H7F
                CheckSum += (MBWrRegBuf(j + i) And &HFF)
                CheckSum += (MBWrRegBuf(j + i) >> 8)
            Next
            ' The result is kept in ChckSumBuf(15). MBWrRegBuf(j + 1) keeps the 0 written above.
            ChckSumBuf(15) = CheckSum

            InitGets = 1
            Return InitGets
        Catch ex As Exception
            If False Then MsgBox("InitGetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
#End Region
    ''' <summary>
    ''' Rebuilds the digital input labels through InitDigitalInputScadaNames; any exception is
    ''' swallowed.
    ''' </summary>
    Public Sub SetDigINLbl(lblslct As Byte) '6-24
        Try
            InitDigitalInputScadaNames()
        Catch ex As Exception
            If False Then MsgBox("SetDigINLbl : ---> excp: " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the digital output labels through InitDigitalOutputScadaNames; any exception is
    ''' swallowed.
    ''' </summary>
    Public Sub SetDigOUTLbl(lblslct As Byte)
        Try
            InitDigitalOutputScadaNames()
        Catch ex As Exception
            If False Then MsgBox("SetDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Public Sub CrtDigINLbl()

        Try

        Catch ex As Exception
            If False Then MsgBox("CrtDigINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Public Sub CrtDigOUTLbl()
        Try

        Catch ex As Exception
            If False Then MsgBox("CrtDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
#Region "----------------------------------- Device based Digital and Analog IO Set  On L1/ L3 Function -----------------------"
    ''' <summary>
    ''' Sets per-device counts from DeviceType. Type 1 gives DigINNo 12, SndINNo 8 and
    ''' DigIN_Count_By_Device 44; type 2 gives 8, 3 and 40. Any other DeviceType leaves all three
    ''' unchanged, so DeviceType must be set before this runs.
    ''' </summary>
    Private Sub IOScdSetForDevice()

        Try

            '------------ Digital ---  
            Select Case DeviceType
                Case 1
                    DigINNo = 12
                    SndINNo = 8
                    DigIN_Count_By_Device = 44
                Case 2
                    DigINNo = 8
                    SndINNo = 3
                    DigIN_Count_By_Device = 40

            End Select

        Catch ex As Exception
            If False Then MsgBox(" IOScdSetForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' One flag enables or disables all four extension input configuration tables together.
    ''' </summary>
    Private Sub DigINPageEnblForDevice(Sts As Boolean)
        Try


            TblLytPnl_DigINExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt3Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt4Cnfg_Tbl.Enabled = Sts

        Catch ex As Exception
            If False Then MsgBox(" DigINPageEnblForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' The same flag drives the two extension output tables and the LED output table.
    ''' </summary>
    Private Sub DigOUTPageEnblForDevice(Sts As Boolean)
        Try
            TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = Sts
        Catch ex As Exception
            If False Then MsgBox(" DigOUTPageEnblForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

#Region "----------------------------------- Config Folder - Module1 -----------------------------------------"
    ''' <summary>
    ''' Initialises the configuration pages in a fixed order: digital inputs (standard, then
    ''' extension), then digital outputs (standard, extension, LED), then the three Snd pages. Each
    ''' page has its own setup routine.
    ''' </summary>
    Private Sub InitCnfgDigIO()

#Region "----------- Pump Digital Input Initialisation -----------"
        SetPageStdInConfig()
        SetPageExtInConfig()
#End Region

#Region "----------- Pump Digital Output Initialisation -----------"
        SetPageStdOutConfig()
        SetPageExtOutConfig()
        SetPageLedOutConfig()
#End Region

        SetPageSnd1Config()
        SetPageSnd2Config()
        SetPageSnd3Config()

    End Sub
#End Region


End Class
End Namespace
