' Moves a block of character-string parameters between the Modbus register buffers and the
' CnfgInStr4Prm structure, and fills the digital I/O configuration page from stored parameters.
' InitSetCnfgInStr4Prm unpacks MBRdRegBuf into the structure, and InitGetCnfgInStr4Prm packs the
' structure into MBWrRegBuf at the same base register 1792, leaving a byte-sum checksum in
' ChckSumBuf(15). Both walk an identical register map, so any layout change in one must be
' mirrored in the other. InitCnfgDigIO refreshes the configuration pages by calling each page
' setter in turn, and these read CnfgIOPrm and CnfgInStr1Prm.
Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unpacks registers 1792 to 1919 into the structure, two characters per register with the low
    ''' byte first. Each string holds 21 characters (indices 0 to 20), so two strings fill 42 bytes,
    ''' or 21 registers. Returns 1 on success. Returns 0 when the marker is not 43690, because Exit
    ''' Try falls through to End Function and the default Byte is returned, and also on any
    ''' exception.
    ''' </summary>
    Private Function InitSetCnfgInStr4Prm() As Byte
        Try
            Dim fctn As Byte = 0
            Dim ix As Integer
            ' Base of the block. It must match the base used in InitGetCnfgInStr4Prm, or the
            ' packed and unpacked layouts drift apart.
            Dim rgstr As Integer = 1792  'Input Param strt idx
            ' The marker and checksum are stored before the marker test, so these two fields
            ' change even when the rest of the structure is left as it was.
            CnfgInStr4Prm.BlockInitMark = MBRdRegBuf(rgstr + 0)
            CnfgInStr4Prm.BlockChckSum = MBRdRegBuf(rgstr + 1)
            '.....................................................
            'Init Entire Structure With Digital INst Param
            '......................................................
            If (CnfgInStr4Prm.BlockInitMark <> 43690) Then Exit Try 'Nothing to do
            ' Each pass fills characters 2*ix and 2*ix+1 of every first string and 2*ix+1 and
            ' 2*ix+2 of every second string. For ix = 3, DigIN37Str(6) and (7) come from register
            ' 1797, and DigIN38Str(7) and (8) come from register 1808.
            For ix = 0 To 9
                CnfgInStr4Prm.DigIN37Str(2 * ix) = MBRdRegBuf(rgstr + 2 + ix) And &HFFUS
                CnfgInStr4Prm.DigIN37Str(2 * ix + 1) = (MBRdRegBuf(rgstr + 2 + ix) >> 8) And &HFFUS
                ' The second string of each pair is offset by one index because its character 0
                ' sits in the high byte of the shared register handled after the loop.
                CnfgInStr4Prm.DigIN38Str(2 * ix + 1) = MBRdRegBuf(rgstr + 13 + ix) And &HFFUS
                CnfgInStr4Prm.DigIN38Str(2 * ix + 2) = (MBRdRegBuf(rgstr + 13 + ix) >> 8) And &HFFUS
                CnfgInStr4Prm.DigIN39Str(2 * ix) = MBRdRegBuf(rgstr + 23 + ix) And &HFFUS
                CnfgInStr4Prm.DigIN39Str(2 * ix + 1) = (MBRdRegBuf(rgstr + 23 + ix) >> 8) And &HFFUS
                CnfgInStr4Prm.DigIN40Str(2 * ix + 1) = MBRdRegBuf(rgstr + 34 + ix) And &HFFUS
                CnfgInStr4Prm.DigIN40Str(2 * ix + 2) = (MBRdRegBuf(rgstr + 34 + ix) >> 8) And &HFFUS
                CnfgInStr4Prm.DigIN41Str(2 * ix) = MBRdRegBuf(rgstr + 44 + ix) And &HFFUS
                CnfgInStr4Prm.DigIN41Str(2 * ix + 1) = (MBRdRegBuf(rgstr + 44 + ix) >> 8) And &HFFUS
                CnfgInStr4Prm.DigIN42Str(2 * ix + 1) = MBRdRegBuf(rgstr + 55 + ix) And &HFFUS
                CnfgInStr4Prm.DigIN42Str(2 * ix + 2) = (MBRdRegBuf(rgstr + 55 + ix) >> 8) And &HFFUS
                CnfgInStr4Prm.DigIN43Str(2 * ix) = MBRdRegBuf(rgstr + 65 + ix) And &HFFUS
                CnfgInStr4Prm.DigIN43Str(2 * ix + 1) = (MBRdRegBuf(rgstr + 65 + ix) >> 8) And &HFFUS
                CnfgInStr4Prm.DigIN44Str(2 * ix + 1) = MBRdRegBuf(rgstr + 76 + ix) And &HFFUS
                CnfgInStr4Prm.DigIN44Str(2 * ix + 2) = (MBRdRegBuf(rgstr + 76 + ix) >> 8) And &HFFUS
                '............ RECEIVING ETHERNET SETTINGS THROUGH MODBUS TO BE NOTED .......
                CnfgInStr4Prm.DNSIpConfAddress(2 * ix) = MBRdRegBuf(rgstr + 86 + ix) And &HFFUS
                ' The DNS strings use the same paired layout: offsets 86 to 95 and 97 to 106 for
                ' the first pair, and 107 to 116 and 118 to 127 for the second.
                CnfgInStr4Prm.DNSIpConfAddress(2 * ix + 1) = (MBRdRegBuf(rgstr + 86 + ix) >> 8) And &HFFUS
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * ix + 1) = MBRdRegBuf(rgstr + 97 + ix) And &HFFUS
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * ix + 2) = (MBRdRegBuf(rgstr + 97 + ix) >> 8) And &HFFUS
                CnfgInStr4Prm.DNSDomainName(2 * ix) = MBRdRegBuf(rgstr + 107 + ix) And &HFFUS
                CnfgInStr4Prm.DNSDomainName(2 * ix + 1) = (MBRdRegBuf(rgstr + 107 + ix) >> 8) And &HFFUS
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * ix + 1) = MBRdRegBuf(rgstr + 118 + ix) And &HFFUS
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * ix + 2) = (MBRdRegBuf(rgstr + 118 + ix) >> 8) And &HFFUS
            Next
            ' Offsets 12, 33, 54 and 75 are shared registers. The low byte is the last character
            ' (index 20) of the first string, and the high byte is the first character (index 0)
            ' of the second.
            CnfgInStr4Prm.DigIN37Str(20) = MBRdRegBuf(rgstr + 12) And &HFFUS
            CnfgInStr4Prm.DigIN38Str(0) = (MBRdRegBuf(rgstr + 12) >> 8) And &HFFUS
            CnfgInStr4Prm.DigIN39Str(20) = MBRdRegBuf(rgstr + 33) And &HFFUS
            CnfgInStr4Prm.DigIN40Str(0) = (MBRdRegBuf(rgstr + 33) >> 8) And &HFFUS
            CnfgInStr4Prm.DigIN41Str(20) = MBRdRegBuf(rgstr + 54) And &HFFUS
            CnfgInStr4Prm.DigIN42Str(0) = (MBRdRegBuf(rgstr + 54) >> 8) And &HFFUS
            CnfgInStr4Prm.DigIN43Str(20) = MBRdRegBuf(rgstr + 75) And &HFFUS
            CnfgInStr4Prm.DigIN44Str(0) = (MBRdRegBuf(rgstr + 75) >> 8) And &HFFUS
            '............ RECEIVING ETHERNET SETTINGS THROUGH MODBUS TO BE NOTED .......
            CnfgInStr4Prm.DNSIpConfAddress(20) = MBRdRegBuf(rgstr + 96) And &HFFUS
            ' Offsets 96 and 117 are split in the same way for the two DNS pairs.
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = (MBRdRegBuf(rgstr + 96) >> 8) And &HFFUS
            CnfgInStr4Prm.DNSDomainName(20) = MBRdRegBuf(rgstr + 117) And &HFFUS
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = (MBRdRegBuf(rgstr + 117) >> 8) And &HFFUS
            '............................................................................
            fctn = 1
            Return fctn
        Catch excp As Exception
            ' The message box never shows because the condition is the constant False, so any
            ' exception, such as an index outside a buffer, just yields 0.
            If (False) Then MsgBox("InitSetCnfgInStr4Prm() : ---> " & excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Packs the structure into MBWrRegBuf with the mirror image of the layout used by
    ''' InitSetCnfgInStr4Prm, then sums the bytes of the block. Returns 1 on success and 0 on an
    ''' exception or when the marker is not 43690. In the marker case only offsets 0 and 1 are
    ''' written and ChckSumBuf(15) is left unchanged.
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte
        Try
            Dim CrcCheck As UShort
            Dim ix, rgstr As Integer
            Dim fctn As Byte = 0
            rgstr = 1792  'Init Strt Idx In MBWrRegBuf
            MBWrRegBuf(rgstr + 0) = CnfgInStr4Prm.BlockInitMark
            ' Offset 1 is sent as 0, and the computed sum goes to ChckSumBuf(15) instead.
            MBWrRegBuf(rgstr + 1) = 0
            '.....................................................
            'Init MBWrRegBuf With Digital INst Param
            '......................................................
            If (CnfgInStr4Prm.BlockInitMark <> 43690) Then Exit Try 'Nothing to do
            For ix = 0 To 9
                ' The plain assignment sets the low byte and the following += adds the shifted
                ' high byte, so the order matters. For characters 65 and 66 the register becomes
                ' 65 + 16896 = 16961.
                MBWrRegBuf(rgstr + 2 + ix) = CnfgInStr4Prm.DigIN37Str(2 * ix) And &HFFUS
                ' Converting to UShort before the shift keeps the shifted value in 16 bits, and
                ' the &HFF00 mask leaves only the second character in the high half.
                MBWrRegBuf(rgstr + 2 + ix) += (CUShort(CnfgInStr4Prm.DigIN37Str(2 * ix + 1)) << 8) And &HFF00US
                ' Starts at index 1 of the second string because its index 0 goes into the shared
                ' register at offset 12.
                MBWrRegBuf(rgstr + 13 + ix) = CnfgInStr4Prm.DigIN38Str(2 * ix + 1) And &HFFUS
                MBWrRegBuf(rgstr + 13 + ix) += (CUShort(CnfgInStr4Prm.DigIN38Str(2 * ix + 2)) << 8) And &HFF00US
                MBWrRegBuf(rgstr + 23 + ix) = CnfgInStr4Prm.DigIN39Str(2 * ix) And &HFFUS
                MBWrRegBuf(rgstr + 23 + ix) += (CUShort(CnfgInStr4Prm.DigIN39Str(2 * ix + 1)) << 8) And &HFF00US
                MBWrRegBuf(rgstr + 34 + ix) = CnfgInStr4Prm.DigIN40Str(2 * ix + 1) And &HFFUS
                MBWrRegBuf(rgstr + 34 + ix) += (CUShort(CnfgInStr4Prm.DigIN40Str(2 * ix + 2)) << 8) And &HFF00US
                '44
                MBWrRegBuf(rgstr + 44 + ix) = CnfgInStr4Prm.DigIN41Str(2 * ix) And &HFFUS
                MBWrRegBuf(rgstr + 44 + ix) += (CUShort(CnfgInStr4Prm.DigIN41Str(2 * ix + 1)) << 8) And &HFF00US
                MBWrRegBuf(rgstr + 55 + ix) = CnfgInStr4Prm.DigIN42Str(2 * ix + 1) And &HFFUS
                MBWrRegBuf(rgstr + 55 + ix) += (CUShort(CnfgInStr4Prm.DigIN42Str(2 * ix + 2)) << 8) And &HFF00US
                MBWrRegBuf(rgstr + 65 + ix) = CnfgInStr4Prm.DigIN43Str(2 * ix) And &HFFUS
                MBWrRegBuf(rgstr + 65 + ix) += (CUShort(CnfgInStr4Prm.DigIN43Str(2 * ix + 1)) << 8) And &HFF00US
                MBWrRegBuf(rgstr + 76 + ix) = CnfgInStr4Prm.DigIN44Str(2 * ix + 1) And &HFFUS
                MBWrRegBuf(rgstr + 76 + ix) += (CUShort(CnfgInStr4Prm.DigIN44Str(2 * ix + 2)) << 8) And &HFF00US
                '............ RECEIVING ETHERNET SETTINGS THROUGH MODBUS TO BE NOTED .......
                MBWrRegBuf(rgstr + 86 + ix) = CnfgInStr4Prm.DNSIpConfAddress(2 * ix) And &HFFUS
                MBWrRegBuf(rgstr + 86 + ix) += (CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * ix + 1)) << 8) And &HFF00US
                MBWrRegBuf(rgstr + 97 + ix) = CnfgInStr4Prm.DNSMmbrshpAddress(2 * ix + 1) And &HFFUS
                MBWrRegBuf(rgstr + 97 + ix) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * ix + 2)) << 8) And &HFF00US
                MBWrRegBuf(rgstr + 107 + ix) = CnfgInStr4Prm.DNSDomainName(2 * ix) And &HFFUS
                MBWrRegBuf(rgstr + 107 + ix) += (CUShort(CnfgInStr4Prm.DNSDomainName(2 * ix + 1)) << 8) And &HFF00US
                MBWrRegBuf(rgstr + 118 + ix) = CnfgInStr4Prm.DNSUsrNmPassWord(2 * ix + 1) And &HFFUS
                MBWrRegBuf(rgstr + 118 + ix) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * ix + 2)) << 8) And &HFF00US
            Next
            ' Rebuilds the shared registers after the loop so each carries the tail of one string
            ' and the head of the next, exactly as InitSetCnfgInStr4Prm splits them.
            MBWrRegBuf(rgstr + 12) = CnfgInStr4Prm.DigIN37Str(20) And &HFFUS
            MBWrRegBuf(rgstr + 12) += (CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8) And &HFF00US
            MBWrRegBuf(rgstr + 33) = CnfgInStr4Prm.DigIN39Str(20) And &HFFUS
            MBWrRegBuf(rgstr + 33) += (CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8) And &HFF00US
            MBWrRegBuf(rgstr + 54) = CnfgInStr4Prm.DigIN41Str(20) And &HFFUS
            MBWrRegBuf(rgstr + 54) += (CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8) And &HFF00US
            MBWrRegBuf(rgstr + 75) = CnfgInStr4Prm.DigIN43Str(20) And &HFFUS
            MBWrRegBuf(rgstr + 75) += (CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8) And &HFF00US
            '............ RECEIVING ETHERNET SETTINGS THROUGH MODBUS TO BE NOTED .......
            MBWrRegBuf(rgstr + 96) = CnfgInStr4Prm.DNSIpConfAddress(20) And &HFFUS
            MBWrRegBuf(rgstr + 96) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And &HFF00US
            MBWrRegBuf(rgstr + 117) = CnfgInStr4Prm.DNSDomainName(20) And &HFFUS
            MBWrRegBuf(rgstr + 117) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And &HFF00US
            '.....................................................................................................
            ' Compute Block CheckSum
            '......................................................................................................
            CrcCheck = 0US
            ' Sums the low and high bytes of offsets 2 to 127, leaving out the marker and the
            ' checksum field. The largest possible total is 126 * 510 = 64260, which fits a
            ' UShort, so the checked += cannot overflow. A register of 16961 adds 65 + 66 = 131.
            For ix = 2 To 127 'Skip Block Initial Mark
                CrcCheck += (MBWrRegBuf(rgstr + ix) And &HFFUS) + (MBWrRegBuf(rgstr + ix) >> 8)
            Next
            ' Slot 15 of ChckSumBuf belongs to this block. It is written only when the marker
            ' matched, since the earlier exit skips it.
            ChckSumBuf(15) = CrcCheck
            fctn = 1
            Return fctn
        Catch excp As Exception
            If (False) Then MsgBox("InitGetCnfgInStr4Prm() : ---> " & excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the digital input names through InitDigitalInputScadaNames whatever lblslct holds.
    ''' Exceptions are swallowed because the message box condition is False.
    ''' </summary>
    Public Sub SetDigINLbl(ByVal lblslct As Byte)
        Try
            InitDigitalInputScadaNames()

        Catch excp As Exception
            If (False) Then MsgBox("SetDigINLbl : ---> excp: " & excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the digital output names through InitDigitalOutputScadaNames whatever lblslct
    ''' holds, again swallowing exceptions.
    ''' </summary>
    Public Sub SetDigOUTLbl(ByVal lblslct As Byte)
        Try
            InitDigitalOutputScadaNames()
        Catch excp As Exception
            If (False) Then MsgBox("SetDigOUTLbl() : ---> " & excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Public Sub CrtDigINLbl()
        Try
        Catch excp As Exception
            If (False) Then MsgBox("CrtDigINLbl() : ---> " & excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Public Sub CrtDigOUTLbl()
        Try
        Catch excp As Exception
            If (False) Then MsgBox("CrtDigOUTLbl() : ---> " & excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the standard input page, then the standard output page, then the three Snd pages,
    ''' all from the parameters already held in memory. It should run after those structures have
    ''' been loaded.
    ''' </summary>
    Private Sub InitCnfgDigIO()
        SetPageStdInConfig()
        SetPageStdOutConfig()
        SetPageSnd1Config()
        SetPageSnd2Config()
        SetPageSnd3Config()
    End Sub

    ''' <summary>
    ''' Handles the first six inputs. Each one's packed word in CnfgIOPrm.DigINParam is split by
    ''' ParseInputData into separate fields, and each field becomes the selected index of one combo
    ''' box. The text box name comes from CnfgInStr1Prm, not from the CnfgInStr4Prm block handled
    ''' above.
    ''' </summary>
    Private Sub SetPageStdInConfig()
        ' DigINParam(0) feeds the controls numbered 01, so entry n feeds the controls numbered n +
        ' 1.
        Dim indata As UShort = CnfgIOPrm.DigINParam(0)
        Dim dataparse As INDataPars = ParseInputData(indata)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, dataparse.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, dataparse.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, dataparse.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, dataparse.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, dataparse.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, dataparse.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, dataparse.InpDly)
        ' ComFunc.ChrToStr turns the stored character array into the text shown in the masked box.
        Mskd_TxtBx_Cnfg_DigIN01.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
        indata = CnfgIOPrm.DigINParam(1)
        dataparse = ParseInputData(indata)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, dataparse.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, dataparse.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, dataparse.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, dataparse.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, dataparse.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, dataparse.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, dataparse.InpDly)
        Mskd_TxtBx_Cnfg_DigIN02.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
        indata = CnfgIOPrm.DigINParam(2)
        dataparse = ParseInputData(indata)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, dataparse.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, dataparse.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, dataparse.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, dataparse.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, dataparse.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, dataparse.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, dataparse.InpDly)
        Mskd_TxtBx_Cnfg_DigIN03.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
        indata = CnfgIOPrm.DigINParam(3)
        dataparse = ParseInputData(indata)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, dataparse.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, dataparse.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, dataparse.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, dataparse.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, dataparse.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, dataparse.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, dataparse.InpDly)
        Mskd_TxtBx_Cnfg_DigIN04.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
        indata = CnfgIOPrm.DigINParam(4)
        dataparse = ParseInputData(indata)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN05, dataparse.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN05, dataparse.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN05, dataparse.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN05, dataparse.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN05, dataparse.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN05, dataparse.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN05, dataparse.InpDly)
        Mskd_TxtBx_Cnfg_DigIN05.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
        indata = CnfgIOPrm.DigINParam(5)
        dataparse = ParseInputData(indata)
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN06, dataparse.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN06, dataparse.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN06, dataparse.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN06, dataparse.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN06, dataparse.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN06, dataparse.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN06, dataparse.InpDly)
        Mskd_TxtBx_Cnfg_DigIN06.Text = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
    End Sub

    ''' <summary>
    ''' Each output word is passed straight through as the function combo index, with no parsing.
    ''' Only the first three DigOUTParam entries are shown on this page.
    ''' </summary>
    Private Sub SetPageStdOutConfig()
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT01, CnfgIOPrm.DigOUTParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT02, CnfgIOPrm.DigOUTParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT03, CnfgIOPrm.DigOUTParam(2))
    End Sub

End Class
End Namespace
