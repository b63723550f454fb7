' Copies a configuration block at register offset &H700 between the register buffers and the
' CnfgInStr4Prm structure, and adjusts the form's input and output pages for the selected device
' type. InitSetCnfgInStr4Prm unpacks MBRdRegBuf into the structure's 21-byte text fields.
' InitGetCnfgInStr4Prm packs those fields back into MBWrRegBuf with the same layout and stores a
' byte checksum in ChckSumBuf(15), so a layout change must be made in both. Both return 1 on
' success and 0 when the block's first register is not &HAAAA or an exception occurs.
' IOScdSetForDevice sets input counts and label visibility from DeviceType, and the other routines
' toggle or build pages and names.
Option Strict Off

Imports System.Math
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Net.Sockets

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enabled and disabled together with the other three digital input extension tables by
    ''' DigINPageEnblForDevice.
    ''' </summary>
    Friend WithEvents TblLytPnl_DigINExt1Cnfg_Tbl As System.Windows.Forms.TableLayoutPanel

    ''' <summary>
    ''' Digital input count for the current DeviceType, set by IOScdSetForDevice: 12 for type 1 and
    ''' 8 for type 2.
    ''' </summary>
    Public DigINNo As Byte
    ''' <summary>
    ''' IOScdSetForDevice indexes this array and AnINScndValShdLbl at 4..7 for device type 2, so
    ''' each array needs at least eight entries when that branch runs.
    ''' </summary>
    Public AnINFncShdLbl() As Label
    Public AnINScndValShdLbl() As Label
    ''' <summary>
    ''' Chooses the branch in IOScdSetForDevice; only the values 1 and 2 change anything there.
    ''' </summary>
    Public DeviceType As Integer
    ''' <summary>
    ''' Set to 44 for type 1 and 40 for type 2. The difference of 4 matches the four fewer digital
    ''' inputs in DigINNo (12 against 8).
    ''' </summary>
    Public DigIN_Count_By_Device As Int16

    Private Function InitSetCnfgInStr4Prm() As Byte
        Dim i, ThisBlockBasePntr As Integer
        Try
            InitSetCnfgInStr4Prm = 0
            ' Layout: +0 holds the mark and +1 the checksum. Six groups of 21 registers follow,
            ' from +2 to +127, and each group holds two 21-byte strings. Example: for the group at
            ' +2..+22 with i = 3, DigIN38Str(7) and DigIN38Str(8) both come from register +16.
            ThisBlockBasePntr = &H700
            With CnfgInStr4Prm
                .BlockInitMark = MBRdRegBuf(ThisBlockBasePntr + 0)
                .BlockChckSum = MBRdRegBuf(ThisBlockBasePntr + 1)
                ' Without the mark the block is treated as uninitialized. Nothing else is copied
                ' and the function returns 0, so the structure keeps its earlier text.
                If .BlockInitMark <> &HAAAA Then
                    Exit Function
                End If
                For i = 0 To 9
                    ' Each register holds two characters, with the lower index in the low byte.
                    ' Within a group, the first string's bytes 0..19 come from the first 10
                    ' registers. The second string's bytes 1..20 come from the 10 registers after
                    ' the group's shared 11th register.
                    .DigIN37Str(2 * i) = MBRdRegBuf(ThisBlockBasePntr + 2 + i) And &HFFUS
                    .DigIN37Str(2 * i + 1) = (MBRdRegBuf(ThisBlockBasePntr + 2 + i) >> 8) And &HFFUS
                    .DigIN38Str(2 * i + 1) = MBRdRegBuf(ThisBlockBasePntr + 13 + i) And &HFFUS
                    .DigIN38Str(2 * i + 2) = (MBRdRegBuf(ThisBlockBasePntr + 13 + i) >> 8) And &HFFUS
                    .DigIN39Str(2 * i) = MBRdRegBuf(ThisBlockBasePntr + 23 + i) And &HFFUS
                    .DigIN39Str(2 * i + 1) = (MBRdRegBuf(ThisBlockBasePntr + 23 + i) >> 8) And &HFFUS
                    .DigIN40Str(2 * i + 1) = MBRdRegBuf(ThisBlockBasePntr + 34 + i) And &HFFUS
                    .DigIN40Str(2 * i + 2) = (MBRdRegBuf(ThisBlockBasePntr + 34 + i) >> 8) And &HFFUS
                    .DigIN41Str(2 * i) = MBRdRegBuf(ThisBlockBasePntr + 44 + i) And &HFFUS
                    .DigIN41Str(2 * i + 1) = (MBRdRegBuf(ThisBlockBasePntr + 44 + i) >> 8) And &HFFUS
                    .DigIN42Str(2 * i + 1) = MBRdRegBuf(ThisBlockBasePntr + 55 + i) And &HFFUS
                    .DigIN42Str(2 * i + 2) = (MBRdRegBuf(ThisBlockBasePntr + 55 + i) >> 8) And &HFFUS
                    .DigIN43Str(2 * i) = MBRdRegBuf(ThisBlockBasePntr + 65 + i) And &HFFUS
                    .DigIN43Str(2 * i + 1) = (MBRdRegBuf(ThisBlockBasePntr + 65 + i) >> 8) And &HFFUS
                    .DigIN44Str(2 * i + 1) = MBRdRegBuf(ThisBlockBasePntr + 76 + i) And &HFFUS
                    .DigIN44Str(2 * i + 2) = (MBRdRegBuf(ThisBlockBasePntr + 76 + i) >> 8) And &HFFUS
                    .DNSIpConfAddress(2 * i) = MBRdRegBuf(ThisBlockBasePntr + 86 + i) And &HFFUS
                    .DNSIpConfAddress(2 * i + 1) = (MBRdRegBuf(ThisBlockBasePntr + 86 + i) >> 8) And &HFFUS
                    .DNSMmbrshpAddress(2 * i + 1) = MBRdRegBuf(ThisBlockBasePntr + 97 + i) And &HFFUS
                    .DNSMmbrshpAddress(2 * i + 2) = (MBRdRegBuf(ThisBlockBasePntr + 97 + i) >> 8) And &HFFUS

                    .DNSDomainName(2 * i) = MBRdRegBuf(ThisBlockBasePntr + 107 + i) And &HFFUS
                    .DNSDomainName(2 * i + 1) = (MBRdRegBuf(ThisBlockBasePntr + 107 + i) >> 8) And &HFFUS
                    .DNSUsrNmPassWord(2 * i + 1) = MBRdRegBuf(ThisBlockBasePntr + 118 + i) And &HFFUS
                    .DNSUsrNmPassWord(2 * i + 2) = (MBRdRegBuf(ThisBlockBasePntr + 118 + i) >> 8) And &HFFUS

                Next
                ' The 11th register of each group is split between the two strings. Its low byte
                ' ends the first string at index 20 and its high byte starts the second string at
                ' index 0. For example, +12 feeds DigIN37Str(20) and DigIN38Str(0).
                .DigIN37Str(20) = MBRdRegBuf(ThisBlockBasePntr + 12) And &HFFUS
                .DigIN38Str(0) = (MBRdRegBuf(ThisBlockBasePntr + 12) >> 8) And &HFFUS
                .DigIN39Str(20) = MBRdRegBuf(ThisBlockBasePntr + 33) And &HFFUS
                .DigIN40Str(0) = (MBRdRegBuf(ThisBlockBasePntr + 33) >> 8) And &HFFUS
                .DigIN41Str(20) = MBRdRegBuf(ThisBlockBasePntr + 54) And &HFFUS
                .DigIN42Str(0) = (MBRdRegBuf(ThisBlockBasePntr + 54) >> 8) And &HFFUS
                .DigIN43Str(20) = MBRdRegBuf(ThisBlockBasePntr + 75) And &HFFUS
                .DigIN44Str(0) = (MBRdRegBuf(ThisBlockBasePntr + 75) >> 8) And &HFFUS
                .DNSIpConfAddress(20) = MBRdRegBuf(ThisBlockBasePntr + 96) And &HFFUS
                .DNSMmbrshpAddress(0) = (MBRdRegBuf(ThisBlockBasePntr + 96) >> 8) And &HFFUS
                .DNSDomainName(20) = MBRdRegBuf(ThisBlockBasePntr + 117) And &HFFUS
                .DNSUsrNmPassWord(0) = (MBRdRegBuf(ThisBlockBasePntr + 117) >> 8) And &HFFUS
            End With
            InitSetCnfgInStr4Prm = 1
        Catch ex As Exception
            ' If False keeps the message box from showing, so a failure such as an out-of-range
            ' index is reported only through the 0 return.
            If False Then MsgBox("InitSetCnfgInStr4Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgInStr4Prm = 0
        End Try
    End Function

    Private Function InitGetCnfgInStr4Prm() As Byte
        Dim i, ThisBlockBasePntr As Integer
        Dim TmpUInt16 As UInt16
        Try
            InitGetCnfgInStr4Prm = 0
            ThisBlockBasePntr = &H700 ' &H700 Offset
            With CnfgInStr4Prm
                ' The mark is copied out even when it is invalid. Register +1 is zeroed because
                ' the computed checksum goes to ChckSumBuf(15) instead of the block.
                MBWrRegBuf(ThisBlockBasePntr + 0) = .BlockInitMark
                MBWrRegBuf(ThisBlockBasePntr + 1) = 0
                ' With a bad mark, only registers +0 and +1 have been written when the function
                ' returns 0.
                If .BlockInitMark <> &HAAAA Then
                    Exit Function
                End If
                For i = 0 To 9
                    ' Mirrors the unpacking in InitSetCnfgInStr4Prm. The lower-index byte is
                    ' masked into the low half, then the next byte is shifted left by 8, masked
                    ' with &HFF00 and added. The two halves never overlap, so the addition cannot
                    ' carry from one into the other.
                    MBWrRegBuf(ThisBlockBasePntr + 2 + i) = .DigIN37Str(2 * i) And &HFFUS
                    MBWrRegBuf(ThisBlockBasePntr + 2 + i) += (CUShort(.DigIN37Str(2 * i + 1)) << 8) And &HFF00
                    MBWrRegBuf(ThisBlockBasePntr + 13 + i) = .DigIN38Str(2 * i + 1) And &HFFUS
                    MBWrRegBuf(ThisBlockBasePntr + 13 + i) += (CUShort(.DigIN38Str(2 * i + 2)) << 8) And &HFF00
                    MBWrRegBuf(ThisBlockBasePntr + 23 + i) = .DigIN39Str(2 * i) And &HFFUS
                    MBWrRegBuf(ThisBlockBasePntr + 23 + i) += (CUShort(.DigIN39Str(2 * i + 1)) << 8) And &HFF00
                    MBWrRegBuf(ThisBlockBasePntr + 34 + i) = .DigIN40Str(2 * i + 1) And &HFFUS
                    MBWrRegBuf(ThisBlockBasePntr + 34 + i) += (CUShort(.DigIN40Str(2 * i + 2)) << 8) And &HFF00
                    MBWrRegBuf(ThisBlockBasePntr + 44 + i) = .DigIN41Str(2 * i) And &HFFUS
                    MBWrRegBuf(ThisBlockBasePntr + 44 + i) += (CUShort(.DigIN41Str(2 * i + 1)) << 8) And &HFF00
                    MBWrRegBuf(ThisBlockBasePntr + 55 + i) = .DigIN42Str(2 * i + 1) And &HFFUS
                    MBWrRegBuf(ThisBlockBasePntr + 55 + i) += (CUShort(.DigIN42Str(2 * i + 2)) << 8) And &HFF00
                    MBWrRegBuf(ThisBlockBasePntr + 65 + i) = .DigIN43Str(2 * i) And &HFFUS
                    MBWrRegBuf(ThisBlockBasePntr + 65 + i) += (CUShort(.DigIN43Str(2 * i + 1)) << 8) And &HFF00
                    MBWrRegBuf(ThisBlockBasePntr + 76 + i) = .DigIN44Str(2 * i + 1) And &HFFUS
                    MBWrRegBuf(ThisBlockBasePntr + 76 + i) += (CUShort(.DigIN44Str(2 * i + 2)) << 8) And &HFF00
                    MBWrRegBuf(ThisBlockBasePntr + 86 + i) = .DNSIpConfAddress(2 * i) And &HFFUS
                    MBWrRegBuf(ThisBlockBasePntr + 86 + i) += (CUShort(.DNSIpConfAddress(2 * i + 1)) << 8) And &HFF00
                    MBWrRegBuf(ThisBlockBasePntr + 97 + i) = .DNSMmbrshpAddress(2 * i + 1) And &HFFUS
                    MBWrRegBuf(ThisBlockBasePntr + 97 + i) += (CUShort(.DNSMmbrshpAddress(2 * i + 2)) << 8) And &HFF00
                    MBWrRegBuf(ThisBlockBasePntr + 107 + i) = .DNSDomainName(2 * i) And &HFFUS
                    MBWrRegBuf(ThisBlockBasePntr + 107 + i) += (CUShort(.DNSDomainName(2 * i + 1)) << 8) And &HFF00
                    MBWrRegBuf(ThisBlockBasePntr + 118 + i) = .DNSUsrNmPassWord(2 * i + 1) And &HFFUS
                    MBWrRegBuf(ThisBlockBasePntr + 118 + i) += (CUShort(.DNSUsrNmPassWord(2 * i + 2)) << 8) And &HFF00

                Next
                ' Packs each group's shared 11th register from the end of the first string (low
                ' byte) and the start of the second (high byte). This must match the split read in
                ' InitSetCnfgInStr4Prm.
                MBWrRegBuf(ThisBlockBasePntr + 12) = .DigIN37Str(20) And &HFFUS
                MBWrRegBuf(ThisBlockBasePntr + 12) += (CUShort(.DigIN38Str(0)) << 8) And &HFF00
                MBWrRegBuf(ThisBlockBasePntr + 33) = .DigIN39Str(20) And &HFFUS
                MBWrRegBuf(ThisBlockBasePntr + 33) += (CUShort(.DigIN40Str(0)) << 8) And &HFF00
                MBWrRegBuf(ThisBlockBasePntr + 54) = .DigIN41Str(20) And &HFFUS
                MBWrRegBuf(ThisBlockBasePntr + 54) += (CUShort(.DigIN42Str(0)) << 8) And &HFF00
                MBWrRegBuf(ThisBlockBasePntr + 75) = .DigIN43Str(20) And &HFFUS
                MBWrRegBuf(ThisBlockBasePntr + 75) += (CUShort(.DigIN44Str(0)) << 8) And &HFF00
                MBWrRegBuf(ThisBlockBasePntr + 96) = .DNSIpConfAddress(20) And &HFFUS
                MBWrRegBuf(ThisBlockBasePntr + 96) += (CUShort(.DNSMmbrshpAddress(0)) << 8) And &HFF00
                MBWrRegBuf(ThisBlockBasePntr + 117) = .DNSDomainName(20) And &HFFUS
                MBWrRegBuf(ThisBlockBasePntr + 117) += (CUShort(.DNSUsrNmPassWord(0)) << 8) And &HFF00


                ' The checksum is the sum of every byte in registers +2..+127, leaving out the
                ' mark and checksum registers. The largest possible total is 126 × 2 × 255 =
                ' 64260, so the UInt16 sum cannot overflow.
                TmpUInt16 = 0
                For i = 2 To 127
                    TmpUInt16 += (MBWrRegBuf(ThisBlockBasePntr + i) And CUShort(&HFF))
                    TmpUInt16 += MBWrRegBuf(ThisBlockBasePntr + i) >> 8
                Next
                ' The checksum for this block is kept in slot 15 of ChckSumBuf, apart from the
                ' register block itself.
                ChckSumBuf(15) = TmpUInt16
            End With
            InitGetCnfgInStr4Prm = 1
        Catch ex As Exception
            If False Then MsgBox("InitGetCnfgInStr4Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgInStr4Prm = 0
        End Try
    End Function

    Public Sub SetDigINLbl(ByVal lblslct As Byte)
        Try
            ' Rebuilds the digital input names through InitDigitalInputScadaNames. Any exception
            ' is swallowed because the If False branch never shows its message.
            InitDigitalInputScadaNames()
        Catch ex As Exception
            If False Then MsgBox("SetDigINLbl : ---> excp: " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Public Sub SetDigOUTLbl(ByVal lblslct As Byte)
        Try
            ' Rebuilds the digital output names through InitDigitalOutputScadaNames, and swallows
            ' exceptions in the same way as SetDigINLbl.
            InitDigitalOutputScadaNames()
        Catch ex As Exception
            If False Then MsgBox("SetDigOUTLbl() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Public Sub CrtDigINLbl()
        Try
        Catch ex As Exception
            If False Then MsgBox("CrtDigINLbl() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Public Sub CrtDigOUTLbl()
        Try
        Catch ex As Exception
            If False Then MsgBox("CrtDigOUTLbl() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub IOScdSetForDevice()
        Dim i As Integer

        Try
            ' Any DeviceType other than 1 or 2 leaves DigINNo, SndINNo, DigIN_Count_By_Device and
            ' all label visibility unchanged.
            Select Case DeviceType
                Case 1

                    ' Type 1 sets only the counts and makes no labels visible. Any label shown
                    ' earlier by a type 2 call therefore stays visible.
                    DigINNo = 12
                    SndINNo = 8
                    DigIN_Count_By_Device = 44

                Case 2

                    DigINNo = 8
                    SndINNo = 4
                    DigIN_Count_By_Device = 40
                    ' Type 2 reveals the fifth through eighth analog input rows. With i = 0..3,
                    ' the loop touches label indexes 4..7 and CalcShdLbl 73..76. An exception
                    ' partway through is swallowed and leaves the rows partly shown.
                    For i = 0 To 3
                        AnINFncShdLbl(4 + i).Visible = True
                        AnINScndValShdLbl(4 + i).Visible = True
                        CalcShdLbl(73 + i).Visible = True
                    Next

                    Lbl_AnIN_No_IN5.Visible = True
                    Lbl_AnIN_No_IN6.Visible = True
                    Lbl_AnIN_No_IN7.Visible = True
                    Lbl_AnIN_No_IN8.Visible = True
            End Select
        Catch ex As Exception
            If False Then MsgBox(" IOScdSetForDevice()  : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub DigINPageEnblForDevice(ByVal Sts As Boolean)
        Try
            ' All four extension tables share one enabled state, so the digital input extensions
            ' are switched as a unit.
            TblLytPnl_DigINExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt3Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt4Cnfg_Tbl.Enabled = Sts

        Catch ex As Exception
            If False Then MsgBox(" DigINPageEnblForDevice()  : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub DigOUTPageEnblForDevice(ByVal Sts As Boolean)
        Try
            ' Switches the two output extension tables and the LED table with one flag.
            TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = Sts
        Catch ex As Exception
            If False Then MsgBox(" DigOUTPageEnblForDevice()  : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Calls the page setup routines in a fixed order: standard and extension inputs, then
    ''' standard, extension and LED outputs, then Snd pages 1 through 8. There is no Try block here,
    ''' so an exception from any routine reaches the caller and skips the pages after it.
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

End Class ' MainFrm_D545
End Namespace
