' Part of the main form that moves configuration between stored parameter structures, the register
' write buffer and the configuration page controls. InitGetCnfgInStr4Prm packs twelve name strings
' into MBVariable.MBWrRegBuf from register 1792, two bytes per register, and records a byte
' checksum of that block in ChckSumBuf(15). InitCnfgDigIO fills the digital I/O pages. For each
' standard input, ParseInputData splits its parameter word into fields that select combo box
' entries, while output parameters are used as combo indexes directly. The label routines hand
' over to the SCADA name initializers and absorb any exception.
Imports System.IO.Ports
Imports System.Math
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32
Imports D9001D.ComFunc

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits Form

#Region "Initializations"

    ''' <summary>
    ''' Builds a 128-register block at 1792..1919. Register 0 holds the block mark, register 1 is
    ''' cleared, and registers 2..127 carry twelve 21-element strings packed in pairs. Returns 1
    ''' when the block and its checksum are written. Returns 0 when the mark is not &amp;HAAAA or an
    ''' exception occurs.
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte
        Dim dmmyU16 As UInt16
        Dim indx As Integer
        Dim StartIndx As Integer
        Dim RtrnValue As Byte
        Dim excp As Exception
        Dim dmmyU16Arry() As UInt16
        Dim dmmyI32 As Integer
        Dim LclErr As Boolean
        Try
            RtrnValue = 0

            '-----------------------------------------------------------------------------
            '         Init Configuration For Parameter "CnfgInStr4Prm"
            '-----------------------------------------------------------------------------
            StartIndx = 1792
            ' The mark and the zero in register 1 are written before the check. A rejected block
            ' therefore still updates these two registers, while registers 2..127 and
            ' ChckSumBuf(15) keep their previous contents.
            MBVariable.MBWrRegBuf(StartIndx + 0) = CnfgInStr4Prm.BlockInitMark
            MBVariable.MBWrRegBuf(StartIndx + 1) = 0
            LclErr = (CnfgInStr4Prm.BlockInitMark <> &HAAAA)
            If LclErr Then
                Return RtrnValue
            End If
            'Digital Initialization 37
            For indx = 0 To 9
                ' Each pair of strings shares 21 registers, low byte first. The first string of a
                ' pair uses elements 2*indx and 2*indx+1, so its elements 0..19 fill the pair's
                ' first ten registers. Example: indx = 3 puts DigIN37Str(6) in the low byte and
                ' DigIN37Str(7) in the high byte of register 1792+5 = 1797.
                MBVariable.MBWrRegBuf(StartIndx + 2 + indx) = CType(CnfgInStr4Prm.DigIN37Str(2 * indx) And &HFF, UInt16)
                ' The low part is masked to &HFF and the shifted part to &HFF00. The += therefore
                ' cannot carry and acts as a bitwise OR of the two bytes.
                MBVariable.MBWrRegBuf(StartIndx + 2 + indx) += CType((CUShort(CnfgInStr4Prm.DigIN37Str(2 * indx + 1)) << 8) And &HFF00, UInt16)
                ' The second string of the pair is shifted by one element, because its element 0
                ' already sits in the shared bridge register. Register 13+indx takes elements
                ' 2*indx+1 and 2*indx+2, so elements 1..20 fill registers 13..22. For indx = 0
                ' that is DigIN38Str(1) low and DigIN38Str(2) high.
                MBVariable.MBWrRegBuf(StartIndx + 13 + indx) = CType(CnfgInStr4Prm.DigIN38Str(2 * indx + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 13 + indx) += CType((CUShort(CnfgInStr4Prm.DigIN38Str(2 * indx + 2)) << 8) And &HFF00, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 23 + indx) = CType(CnfgInStr4Prm.DigIN39Str(2 * indx) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 23 + indx) += CType((CUShort(CnfgInStr4Prm.DigIN39Str(2 * indx + 1)) << 8) And &HFF00, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 34 + indx) = CType(CnfgInStr4Prm.DigIN40Str(2 * indx + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 34 + indx) += CType((CUShort(CnfgInStr4Prm.DigIN40Str(2 * indx + 2)) << 8) And &HFF00, UInt16)
                ' The same two-string layout continues: registers 44..64 for
                ' DigIN41Str/DigIN42Str, and registers 65..85 for DigIN43Str/DigIN44Str.
                MBVariable.MBWrRegBuf(StartIndx + 44 + indx) = CType(CnfgInStr4Prm.DigIN41Str(2 * indx) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 44 + indx) += CType((CUShort(CnfgInStr4Prm.DigIN41Str(2 * indx + 1)) << 8) And &HFF00, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 55 + indx) = CType(CnfgInStr4Prm.DigIN42Str(2 * indx + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 55 + indx) += CType((CUShort(CnfgInStr4Prm.DigIN42Str(2 * indx + 2)) << 8) And &HFF00, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 65 + indx) = CType(CnfgInStr4Prm.DigIN43Str(2 * indx) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 65 + indx) += CType((CUShort(CnfgInStr4Prm.DigIN43Str(2 * indx + 1)) << 8) And &HFF00, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 76 + indx) = CType(CnfgInStr4Prm.DigIN44Str(2 * indx + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 76 + indx) += CType((CUShort(CnfgInStr4Prm.DigIN44Str(2 * indx + 2)) << 8) And &HFF00, UInt16)
                ' The last two pairs follow the same layout. Registers 86..106 hold
                ' DNSIpConfAddress and DNSMmbrshpAddress, and registers 107..127 hold
                ' DNSDomainName and DNSUsrNmPassWord.
                MBVariable.MBWrRegBuf(StartIndx + 86 + indx) = CType(CnfgInStr4Prm.DNSIpConfAddress(2 * indx) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 86 + indx) += CType((CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * indx + 1)) << 8) And &HFF00, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 97 + indx) = CType(CnfgInStr4Prm.DNSMmbrshpAddress(2 * indx + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 97 + indx) += CType((CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * indx + 2)) << 8) And &HFF00, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 107 + indx) = CType(CnfgInStr4Prm.DNSDomainName(2 * indx) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 107 + indx) += CType((CUShort(CnfgInStr4Prm.DNSDomainName(2 * indx + 1)) << 8) And &HFF00, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 118 + indx) = CType(CnfgInStr4Prm.DNSUsrNmPassWord(2 * indx + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(StartIndx + 118 + indx) += CType((CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * indx + 2)) << 8) And &HFF00, UInt16)
            Next
            'Digital Initialization 38
            MBVariable.MBWrRegBuf(StartIndx + 12) = CType(CnfgInStr4Prm.DigIN37Str(20) And &HFF, UInt16)
            ' Each bridge register, here and at 33, 54, 75, 96 and 117, joins element 20 of a
            ' pair's first string (low byte) with element 0 of its second string (high byte). This
            ' completes the 21 + 21 = 42 bytes that fill the pair's 21 registers.
            MBVariable.MBWrRegBuf(StartIndx + 12) += CType((CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8) And &HFF00, UInt16)
            'Digital Initialization 39
            MBVariable.MBWrRegBuf(StartIndx + 33) = CType(CnfgInStr4Prm.DigIN39Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(StartIndx + 33) += CType((CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8) And &HFF00, UInt16)
            'Digital Initialization 41
            MBVariable.MBWrRegBuf(StartIndx + 54) = CType(CnfgInStr4Prm.DigIN41Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(StartIndx + 54) += CType((CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8) And &HFF00, UInt16)
            'Digital Initialization 43
            MBVariable.MBWrRegBuf(StartIndx + 75) = CType(CnfgInStr4Prm.DigIN43Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(StartIndx + 75) += CType((CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8) And &HFF00, UInt16)
            'Ip Address For Convert Name To Ip 
            MBVariable.MBWrRegBuf(StartIndx + 96) = CType(CnfgInStr4Prm.DNSIpConfAddress(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(StartIndx + 96) += CType((CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And &HFF00, UInt16)
            'Ip DomainName 
            MBVariable.MBWrRegBuf(StartIndx + 117) = CType(CnfgInStr4Prm.DNSDomainName(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(StartIndx + 117) += CType((CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And &HFF00, UInt16)

            ' The checksum is the plain sum of both bytes of registers 2..127, leaving out the
            ' mark and register 1. Its maximum is 126 × 2 × 255 = 64260, so the UInt16 total
            ' cannot overflow. Example: a register holding &H4241 adds &H41 + &H42 = 131.
            dmmyU16 = 0
            For indx = 2 To 127
                dmmyU16 += CType(MBVariable.MBWrRegBuf(StartIndx + indx) And &HFF, UInt16)
                dmmyU16 += CType(MBVariable.MBWrRegBuf(StartIndx + indx) >> 8, UInt16)
            Next
            ' The checksum is stored only after every register has been filled. An exception
            ' partway through therefore leaves some registers changed but ChckSumBuf(15) at its
            ' previous value.
            ChckSumBuf(15) = dmmyU16

            RtrnValue = 1

        Catch excp

            ' The flag is cleared first, so the message box below is skipped and the exception
            ' only turns into a return value of 0.
            LclErr = False
            If LclErr Then
                MsgBox("InitGetCnfgInStr4Prm() : ---> " & excp.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            RtrnValue = 0
        End Try
        Return RtrnValue
    End Function

#End Region

#Region "Display Functions"

    ''' <summary>
    ''' Refreshes the digital input names by calling InitDigitalInputScadaNames. The message box
    ''' sits behind a constant False condition, so any exception from that call is caught and
    ''' dropped silently.
    ''' </summary>
    Public Sub SetDigINLbl(ByVal lblslct As Byte)
        Try

            Call InitDigitalInputScadaNames()

        Catch excp As Exception

            If (False) Then
                MsgBox("SetDigINLbl : ---> excp: " & excp.Message, MsgBoxStyle.Information, _
                       MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for outputs: InitDigitalOutputScadaNames runs, and any exception it throws is
    ''' swallowed without a message.
    ''' </summary>
    Public Sub SetDigOUTLbl(ByVal lblslct As Byte)
        Try
            Call InitDigitalOutputScadaNames()
        Catch excp As Exception

            If (False) Then
                MsgBox("SetDigOUTLbl() : ---> " & excp.Message, MsgBoxStyle.Information, _
                       MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Public Sub CrtDigINLbl()

        Try


        Catch excp As Exception
            If (False) Then
                MsgBox("CrtDigINLbl() : ---> " & excp.Message, MsgBoxStyle.Information, _
                       MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Public Sub CrtDigOUTLbl()
        Try

        Catch excp As Exception
            If (False) Then
                MsgBox("CrtDigOUTLbl() : ---> " & excp.Message, MsgBoxStyle.Information, _
                       MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region


#Region "Configurations"

    ''' <summary>
    ''' Loads the digital I/O configuration pages from the stored parameters in a fixed order:
    ''' standard inputs, standard outputs, then the three BCD sound input pages. The controls show
    ''' whatever CnfgIOPrm and CnfgInStr1Prm hold at the moment of the call.
    ''' </summary>
    Private Sub InitCnfgDigIO()

        '     Stnd Digital Inputs Configuration
        Call SetPageStdInConfig()


        '      Stnd Digital Onputs Configuration
        Call SetPageStdOutConfig()

        '      BCD Digital Input Configurations - Sound1
        Call SetPageSnd1Config()
        '      BCD Digital Input Configurations - Sound2
        Call SetPageSnd2Config()
        '      BCD Digital Input Configurations - Sound3
        Call SetPageSnd3Config()

    End Sub


    ''' <summary>
    ''' Repeats the same steps for inputs 1 through 8, with input n reading DigINParam(n - 1). Each
    ''' input's single UInt16 parameter is decoded into seven fields, one per combo box. Its name
    ''' text comes from CnfgInStr1Prm through ChrToStr.
    ''' </summary>
    Private Sub SetPageStdInConfig()

        Dim petrovalue As UInt16
        Dim deserializevalue As INDataPars

        '     Stnd Digital Inputs Configuration
        petrovalue = CnfgIOPrm.DigINParam(0)
        ' ParseInputData turns the packed word into an INDataPars value. Its fields are passed
        ' unchanged to SetCmbBxIndex as the selection for the matching combo box, so field values
        ' and combo box item order must correspond.
        deserializevalue = ParseInputData(petrovalue)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, deserializevalue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, deserializevalue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, deserializevalue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, deserializevalue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, deserializevalue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, deserializevalue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, deserializevalue.InpDly)

        ' The name is read from the first string block, CnfgInStr1Prm, not from the parameter
        ' word. It is therefore independent of the seven settings above.
        Mskd_TxtBx_Cnfg_DigIN01.Text = ChrToStr(CnfgInStr1Prm.DigIN01Str)
        '     Stnd Digital Inputs Configuration
        petrovalue = CnfgIOPrm.DigINParam(1)
        deserializevalue = ParseInputData(petrovalue)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, deserializevalue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, deserializevalue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, deserializevalue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, deserializevalue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, deserializevalue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, deserializevalue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, deserializevalue.InpDly)

        Mskd_TxtBx_Cnfg_DigIN02.Text = ChrToStr(CnfgInStr1Prm.DigIN02Str)
        '     Stnd Digital Inputs Configuration
        petrovalue = CnfgIOPrm.DigINParam(2)
        deserializevalue = ParseInputData(petrovalue)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, deserializevalue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, deserializevalue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, deserializevalue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, deserializevalue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, deserializevalue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, deserializevalue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, deserializevalue.InpDly)

        Mskd_TxtBx_Cnfg_DigIN03.Text = ChrToStr(CnfgInStr1Prm.DigIN03Str)
        '     Stnd Digital Inputs Configuration
        petrovalue = CnfgIOPrm.DigINParam(3)
        deserializevalue = ParseInputData(petrovalue)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, deserializevalue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, deserializevalue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, deserializevalue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, deserializevalue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, deserializevalue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, deserializevalue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, deserializevalue.InpDly)

        Mskd_TxtBx_Cnfg_DigIN04.Text = ChrToStr(CnfgInStr1Prm.DigIN04Str)
        '     Stnd Digital Inputs Configuration
        petrovalue = CnfgIOPrm.DigINParam(4)
        deserializevalue = ParseInputData(petrovalue)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN05, deserializevalue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN05, deserializevalue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN05, deserializevalue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN05, deserializevalue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN05, deserializevalue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN05, deserializevalue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN05, deserializevalue.InpDly)

        Mskd_TxtBx_Cnfg_DigIN05.Text = ChrToStr(CnfgInStr1Prm.DigIN05Str)
        '     Stnd Digital Inputs Configuration
        petrovalue = CnfgIOPrm.DigINParam(5)
        deserializevalue = ParseInputData(petrovalue)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN06, deserializevalue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN06, deserializevalue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN06, deserializevalue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN06, deserializevalue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN06, deserializevalue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN06, deserializevalue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN06, deserializevalue.InpDly)

        Mskd_TxtBx_Cnfg_DigIN06.Text = ChrToStr(CnfgInStr1Prm.DigIN06Str)
        '     Stnd Digital Inputs Configuration
        petrovalue = CnfgIOPrm.DigINParam(6)
        deserializevalue = ParseInputData(petrovalue)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN07, deserializevalue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN07, deserializevalue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN07, deserializevalue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN07, deserializevalue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN07, deserializevalue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN07, deserializevalue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN07, deserializevalue.InpDly)

        Mskd_TxtBx_Cnfg_DigIN07.Text = ChrToStr(CnfgInStr1Prm.DigIN07Str)
        '     Stnd Digital Inputs Configuration
        petrovalue = CnfgIOPrm.DigINParam(7)
        deserializevalue = ParseInputData(petrovalue)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN08, deserializevalue.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN08, deserializevalue.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN08, deserializevalue.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN08, deserializevalue.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN08, deserializevalue.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN08, deserializevalue.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN08, deserializevalue.InpDly)

        Mskd_TxtBx_Cnfg_DigIN08.Text = ChrToStr(CnfgInStr1Prm.DigIN08Str)
    End Sub

    ''' <summary>
    ''' Outputs have only a function setting, so each DigOUTParam entry goes straight to
    ''' SetCmbBxIndex without parsing. Outputs 1 to 4 read entries 0 to 3.
    ''' </summary>
    Private Sub SetPageStdOutConfig()
        '     Stnd Digital Outputs Configuration
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT01, CnfgIOPrm.DigOUTParam(0))

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT02, CnfgIOPrm.DigOUTParam(1))

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT03, CnfgIOPrm.DigOUTParam(2))

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT04, CnfgIOPrm.DigOUTParam(3))


    End Sub


#End Region

End Class
End Namespace
