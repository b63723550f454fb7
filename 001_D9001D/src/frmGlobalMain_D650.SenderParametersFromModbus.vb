' Copies per-sender configuration blocks out of the Modbus read buffer MBVariable.MBRdRegBuf into
' shared configuration structures, and handles the button that opens the sender chart dialog. Each
' InitSetCnfgSnd*Prm method takes a byte address and converts it to a register index. It then
' reads a block of 63 consecutive registers: a type word, four signed limits, a 32-entry signed
' table and three byte strings. CnfgSnd01Prm, CnfgSnd23Prm, CnfgSnd45Prm and CnfgSnd67Prm each
' hold two senders, so each method writes only its own sender's fields. The buffer must already
' hold the registers, since these methods copy whatever it holds at the time of the call.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Management
Imports System.Linq
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.Data.OleDb


Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form


    'Moved here from frmGlobalMain_D650_Declaration to avoid XML versioning issue


    'Graph the senders in Comms
    Private Sub DK_SenderD650_Btn_Snd_GrphEdit_Click(sender As Object, e As EventArgs)


        ' The clicked button sits two containers inside a DK_SenderD650 control. The late-bound
        ' sender.parent.parent below, which Option Strict Off allows, reaches that control.
        Dim DK_SndInst As DK_MultiControls.DK_SenderD650
        Dim snd_nm As String
        Dim sndnum As Integer
        Dim trpIx, InpMuxTypIx, SndTypIx, AnoIpTypIx As Integer


        'Find which sender
        DK_SndInst = sender.parent.parent
        snd_nm = DK_SndInst.Name
        ' The control's name must end in a two-digit, 1-based sender number, which becomes 0-based
        ' here. For example, a name ending in "03" gives sndnum 2.
        sndnum = CType(snd_nm.Substring(snd_nm.Length - 2, 2), Integer) - 1

        ' The current selection is saved now because Items.Clear further down wipes it, and this
        ' value is used to restore it.
        InpMuxTypIx = DK_SndInst.CmbBx_InpTyp_Snd.SelectedIndex
        SndTypIx = DK_SndInst.CmbBx_SndTyp_Snd.SelectedIndex
        ' Returns 1 for sender type indexes 1 to 15 and -1 for any other index, including -1 when
        ' nothing is selected.
        AnoIpTypIx = FindSelectAnalogInputType(SndTypIx)


        ' The shared page index and the sender table are handed to the chart object before it is
        ' shown, so the dialog opens on this sender's page.
        SndPgIx = sndnum
        objSenderChart_Glb.getSenderPgIdx = SndPgIx
        objSenderChart_Glb.getSetSenderTable = SndTable

        ' ShowDialog is modal, so the combo box rebuild below runs only after the chart dialog has
        ' closed.
        objSenderChart_Glb.ShowDialog()

        DK_SndInst.CmbBx_InpTyp_Snd.Items.Clear()

        ' The branch picks which list refills the input-type box. With the values returned above,
        ' types 1 to 15 reload the temperature list. For any other type no branch matches, and the
        ' box is left empty.
        If AnoIpTypIx = 0 Then
            DK_SndInst.CmbBx_InpTyp_Snd.Items.AddRange(MainControlModule.SndPresTypeStrXML.ToArray())
            ' The saved index must fall within the reloaded list; a saved -1 leaves nothing
            ' selected.
            DK_SndInst.CmbBx_InpTyp_Snd.SelectedIndex = InpMuxTypIx
        ElseIf AnoIpTypIx = 1 Then
            DK_SndInst.CmbBx_InpTyp_Snd.Items.AddRange(MainControlModule.SndTempTypeStrXML.ToArray())
            DK_SndInst.CmbBx_InpTyp_Snd.SelectedIndex = InpMuxTypIx
        ElseIf AnoIpTypIx = 2 Then
            DK_SndInst.CmbBx_InpTyp_Snd.Items.AddRange(MainControlModule.SndPercTypeStrXML.ToArray())
            DK_SndInst.CmbBx_InpTyp_Snd.SelectedIndex = InpMuxTypIx
        End If
        ' Called after the list has been rebuilt, with the same page index that was handed to the
        ' chart.
        SetMaxValSndCntrl(SndPgIx, DK_SndInst)

    End Sub
    Public Function FindSelectAnalogInputType(index As Integer) As Integer
        ' -1 is the result for every index outside the case below.
        Dim Index_out As Integer = -1
        Try
            Select Case index
                ' For example, an index of 4 gives 1, while 0 or 16 gives -1.
                Case 1 To 15
                    Index_out = 1 ' Temperature Series
            End Select
        Catch ex As Exception
            ' The error box appears only when EXCEPTION_MSG_PERMISSION is set. Otherwise the error is
            ' dropped and the value set so far is returned.
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("MainFrmm/FindSelectAnalogInputType() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Return Index_out

    End Function

    'SndPrm0 To SndPrm7 = 49 to 56
    'Fill in from modbus here -> Add or remove here to increase or reduce the sender types
    Private Sub InitSetCnfgSnd0Prm(ByVal mbAdr As Integer)

        ' Fills sender 0's fields in CnfgSnd01Prm from 63 registers starting at the register
        ' index. Offsets from that index: +0 is the type, +1 to +4 are the limits, +5 to +36 are
        ' the table, +37 to +44 hold the name, +45 to +53 hold the low alarm text and +54 to +62
        ' hold the high alarm text.
        Dim i As Integer
        Dim j As Byte

        ' mbAdr is used as a byte offset, and halving it below gives the register index, for
        ' example 98 gives 49. With Option Strict Off, the Double quotient is rounded to an
        ' Integer on assignment.
        Dim RegIndex As Integer = 0

        Try
            j = 0

            'Read from Modbus
            RegIndex = mbAdr / 2

            'TypParam
            CnfgSnd01Prm.Snd0TypParam = MBVariable.MBRdRegBuf(RegIndex)
            ' XOR with &H8000 followed by subtracting &H8000 sign-extends a raw 16-bit register
            ' into a signed value before CShort. For example, 65535 gives 32767 - 32768 = -1, and
            ' 100 gives 32868 - 32768 = 100.
            CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 1) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 2) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 3) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 4) Xor &H8000) - &H8000)

            ' The 32 table entries come from consecutive registers +5 to +36 and use the same sign
            ' extension as the limits.
            For i = 0 To 31
                CnfgSnd01Prm.Snd0Table(i) = CShort((MBVariable.MBRdRegBuf(RegIndex + 5 + i) Xor &H8000) - &H8000)
            Next


            'NameStr
            For i = 0 To 7
                ' Each register supplies two characters, low byte first. A register holding &H4241
                ' stores &H41 at index 2*i and &H42 at index 2*i+1, so 8 registers give 16 bytes.
                CnfgSnd01Prm.Snd0NameStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 37 + i) And &HFF, Byte)
                CnfgSnd01Prm.Snd0NameStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 37 + i) >> 8) And &HFF, Byte)
            Next

            'LowAlrmStr
            For i = 0 To 8
                ' Nine registers here give 18 bytes, so the low alarm text has room for two more
                ' bytes than the name.
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 45 + i) And &HFF, Byte)
                CnfgSnd01Prm.Snd0LowAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 45 + i) >> 8) And &HFF, Byte)
            Next

            'HighAlrmStr
            For i = 0 To 8
                ' These registers run up to RegIndex + 62, the last one read. The buffer must
                ' reach that far, or the exception lands in the Catch below.
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 54 + i) And &HFF, Byte)
                CnfgSnd01Prm.Snd0HighAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 54 + i) >> 8) And &HFF, Byte)
            Next

        Catch ex As Exception
            ' A failure partway leaves the earlier fields already overwritten and the later ones
            ' unchanged. The message shows only when EXCEPTION_MSG_PERMISSION is set.
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("InitSetCnfgSnd0Prm() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Same register layout and decoding as the sender 0 method, but it writes the Snd1 fields of
    ''' CnfgSnd01Prm. That structure also holds sender 0, and neither method touches the other's
    ''' fields.
    ''' </summary>
    Private Sub InitSetCnfgSnd1Prm(ByVal mbAdr As Integer)

        Dim i As Integer
        Dim j As Byte

        Dim RegIndex As Integer = 0

        Try
            j = 0

            'Read from Modbus
            RegIndex = mbAdr / 2

            'TypParam
            CnfgSnd01Prm.Snd1TypParam = MBVariable.MBRdRegBuf(RegIndex)
            ' The limits are sign-extended the same way: a raw 65535 is stored as -1.
            CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 1) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 2) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 3) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 4) Xor &H8000) - &H8000)

            For i = 0 To 31
                CnfgSnd01Prm.Snd1Table(i) = CShort((MBVariable.MBRdRegBuf(RegIndex + 5 + i) Xor &H8000) - &H8000)
            Next


            'NameStr
            For i = 0 To 7
                ' Low byte first, two characters per register, giving 16 name bytes from registers
                ' +37 to +44.
                CnfgSnd01Prm.Snd1NameStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 37 + i) And &HFF, Byte)
                CnfgSnd01Prm.Snd1NameStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 37 + i) >> 8) And &HFF, Byte)
            Next

            'LowAlrmStr
            For i = 0 To 8
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 45 + i) And &HFF, Byte)
                CnfgSnd01Prm.Snd1LowAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 45 + i) >> 8) And &HFF, Byte)
            Next

            'HighAlrmStr
            For i = 0 To 8
                ' The last register read is RegIndex + 62, which gives 63 registers per sender
                ' block.
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 54 + i) And &HFF, Byte)
                CnfgSnd01Prm.Snd1HighAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 54 + i) >> 8) And &HFF, Byte)
            Next

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("InitSetCnfgSnd1Prm() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Sender 2 uses the same 63-register layout and writes into the Snd2 fields of CnfgSnd23Prm.
    ''' That structure is shared with sender 3.
    ''' </summary>
    Private Sub InitSetCnfgSnd2Prm(ByVal mbAdr As Integer)

        Dim i As Integer
        Dim j As Byte

        Dim RegIndex As Integer = 0

        Try
            j = 0

            'Read from Modbus
            RegIndex = mbAdr / 2

            'TypParam
            CnfgSnd23Prm.Snd2TypParam = MBVariable.MBRdRegBuf(RegIndex)
            CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 1) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 2) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 3) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 4) Xor &H8000) - &H8000)

            For i = 0 To 31
                ' Table entry i comes from register RegIndex + 5 + i. For example, entry 31 is
                ' read from RegIndex + 36.
                CnfgSnd23Prm.Snd2Table(i) = CShort((MBVariable.MBRdRegBuf(RegIndex + 5 + i) Xor &H8000) - &H8000)
            Next


            'NameStr
            For i = 0 To 7
                CnfgSnd23Prm.Snd2NameStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 37 + i) And &HFF, Byte)
                CnfgSnd23Prm.Snd2NameStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 37 + i) >> 8) And &HFF, Byte)
            Next

            'LowAlrmStr
            For i = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 45 + i) And &HFF, Byte)
                CnfgSnd23Prm.Snd2LowAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 45 + i) >> 8) And &HFF, Byte)
            Next

            'HighAlrmStr
            For i = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 54 + i) And &HFF, Byte)
                CnfgSnd23Prm.Snd2HighAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 54 + i) >> 8) And &HFF, Byte)
            Next

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("InitSetCnfgSnd2Prm() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Sender 3 uses the same layout and decoding, and its target is the Snd3 fields of
    ''' CnfgSnd23Prm next to sender 2.
    ''' </summary>
    Private Sub InitSetCnfgSnd3Prm(ByVal mbAdr As Integer)

        Dim i As Integer
        Dim j As Byte

        Dim RegIndex As Integer = 0

        Try
            j = 0

            'Read from Modbus
            RegIndex = mbAdr / 2

            'TypParam
            CnfgSnd23Prm.Snd3TypParam = MBVariable.MBRdRegBuf(RegIndex)
            CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 1) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 2) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 3) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 4) Xor &H8000) - &H8000)

            For i = 0 To 31
                ' Each of the 32 table values is sign-extended, so raw values from 32768 to 65535
                ' map to -32768 to -1.
                CnfgSnd23Prm.Snd3Table(i) = CShort((MBVariable.MBRdRegBuf(RegIndex + 5 + i) Xor &H8000) - &H8000)
            Next


            'NameStr
            For i = 0 To 7
                CnfgSnd23Prm.Snd3NameStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 37 + i) And &HFF, Byte)
                CnfgSnd23Prm.Snd3NameStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 37 + i) >> 8) And &HFF, Byte)
            Next

            'LowAlrmStr
            For i = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 45 + i) And &HFF, Byte)
                CnfgSnd23Prm.Snd3LowAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 45 + i) >> 8) And &HFF, Byte)
            Next

            'HighAlrmStr
            For i = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 54 + i) And &HFF, Byte)
                CnfgSnd23Prm.Snd3HighAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 54 + i) >> 8) And &HFF, Byte)
            Next

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("InitSetCnfgSnd3Prm() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Sender 4 uses the same layout and writes into the Snd4 fields of CnfgSnd45Prm, which is
    ''' shared with sender 5.
    ''' </summary>
    Private Sub InitSetCnfgSnd4Prm(ByVal mbAdr As Integer)

        Dim i As Integer
        Dim j As Byte

        Dim RegIndex As Integer = 0

        Try
            j = 0

            'Read from Modbus
            RegIndex = mbAdr / 2

            'TypParam
            CnfgSnd45Prm.Snd4TypParam = MBVariable.MBRdRegBuf(RegIndex)
            CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 1) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 2) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 3) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 4) Xor &H8000) - &H8000)

            For i = 0 To 31
                CnfgSnd45Prm.Snd4Table(i) = CShort((MBVariable.MBRdRegBuf(RegIndex + 5 + i) Xor &H8000) - &H8000)
            Next


            'NameStr
            For i = 0 To 7
                ' Two bytes come from each register, low byte first, filling the 16-byte name.
                CnfgSnd45Prm.Snd4NameStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 37 + i) And &HFF, Byte)
                CnfgSnd45Prm.Snd4NameStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 37 + i) >> 8) And &HFF, Byte)
            Next

            'LowAlrmStr
            For i = 0 To 8
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 45 + i) And &HFF, Byte)
                CnfgSnd45Prm.Snd4LowAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 45 + i) >> 8) And &HFF, Byte)
            Next

            'HighAlrmStr
            For i = 0 To 8
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 54 + i) And &HFF, Byte)
                CnfgSnd45Prm.Snd4HighAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 54 + i) >> 8) And &HFF, Byte)
            Next

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("InitSetCnfgSnd4Prm() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Sender 5 uses the same layout and decoding, and it writes into the Snd5 fields of
    ''' CnfgSnd45Prm.
    ''' </summary>
    Private Sub InitSetCnfgSnd5Prm(ByVal mbAdr As Integer)

        Dim i As Integer
        Dim j As Byte

        Dim RegIndex As Integer = 0

        Try
            j = 0

            'Read from Modbus
            RegIndex = mbAdr / 2

            'TypParam
            CnfgSnd45Prm.Snd5TypParam = MBVariable.MBRdRegBuf(RegIndex)
            CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 1) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 2) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 3) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 4) Xor &H8000) - &H8000)

            For i = 0 To 31
                CnfgSnd45Prm.Snd5Table(i) = CShort((MBVariable.MBRdRegBuf(RegIndex + 5 + i) Xor &H8000) - &H8000)
            Next


            'NameStr
            For i = 0 To 7
                CnfgSnd45Prm.Snd5NameStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 37 + i) And &HFF, Byte)
                CnfgSnd45Prm.Snd5NameStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 37 + i) >> 8) And &HFF, Byte)
            Next

            'LowAlrmStr
            For i = 0 To 8
                ' Registers +45 to +53 supply 18 bytes of low alarm text, low byte first.
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 45 + i) And &HFF, Byte)
                CnfgSnd45Prm.Snd5LowAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 45 + i) >> 8) And &HFF, Byte)
            Next

            'HighAlrmStr
            For i = 0 To 8
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 54 + i) And &HFF, Byte)
                CnfgSnd45Prm.Snd5HighAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 54 + i) >> 8) And &HFF, Byte)
            Next

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("InitSetCnfgSnd5Prm() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Sender 6 uses the same layout and writes into the Snd6 fields of CnfgSnd67Prm, which is
    ''' shared with sender 7.
    ''' </summary>
    Private Sub InitSetCnfgSnd6Prm(ByVal mbAdr As Integer)

        Dim i As Integer
        Dim j As Byte

        Dim RegIndex As Integer = 0

        Try
            j = 0

            'Read from Modbus
            RegIndex = mbAdr / 2

            'TypParam
            CnfgSnd67Prm.Snd6TypParam = MBVariable.MBRdRegBuf(RegIndex)
            ' Sign extension: a raw 32768 becomes 0 - 32768 = -32768, the lowest value a Short can
            ' hold.
            CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 1) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 2) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 3) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 4) Xor &H8000) - &H8000)
            For i = 0 To 31
                CnfgSnd67Prm.Snd6Table(i) = CShort((MBVariable.MBRdRegBuf(RegIndex + 5 + i) Xor &H8000) - &H8000)
            Next


            'NameStr
            For i = 0 To 7
                CnfgSnd67Prm.Snd6NameStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 37 + i) And &HFF, Byte)
                CnfgSnd67Prm.Snd6NameStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 37 + i) >> 8) And &HFF, Byte)
            Next

            'LowAlrmStr
            For i = 0 To 8
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 45 + i) And &HFF, Byte)
                CnfgSnd67Prm.Snd6LowAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 45 + i) >> 8) And &HFF, Byte)
            Next

            'HighAlrmStr
            For i = 0 To 8
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 54 + i) And &HFF, Byte)
                CnfgSnd67Prm.Snd6HighAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 54 + i) >> 8) And &HFF, Byte)
            Next

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("InitSetCnfgSnd6Prm() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Sender 7 uses the same layout and decoding, and it writes into the Snd7 fields of
    ''' CnfgSnd67Prm.
    ''' </summary>
    Private Sub InitSetCnfgSnd7Prm(ByVal mbAdr As Integer)

        Dim i As Integer
        Dim j As Byte

        Dim RegIndex As Integer = 0

        Try
            j = 0

            'Read from Modbus
            RegIndex = mbAdr / 2

            'TypParam
            CnfgSnd67Prm.Snd7TypParam = MBVariable.MBRdRegBuf(RegIndex)
            CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 1) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 2) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 3) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBVariable.MBRdRegBuf(RegIndex + 4) Xor &H8000) - &H8000)

            For i = 0 To 31
                ' Entries 0 to 31 come from registers RegIndex + 5 to RegIndex + 36.
                CnfgSnd67Prm.Snd7Table(i) = CShort((MBVariable.MBRdRegBuf(RegIndex + 5 + i) Xor &H8000) - &H8000)
            Next


            'NameStr
            For i = 0 To 7
                CnfgSnd67Prm.Snd7NameStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 37 + i) And &HFF, Byte)
                CnfgSnd67Prm.Snd7NameStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 37 + i) >> 8) And &HFF, Byte)
            Next

            'LowAlrmStr
            For i = 0 To 8
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 45 + i) And &HFF, Byte)
                CnfgSnd67Prm.Snd7LowAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 45 + i) >> 8) And &HFF, Byte)
            Next

            'HighAlrmStr
            For i = 0 To 8
                ' The high alarm text comes from registers +54 to +62. The block ends at RegIndex
                ' + 62, so the buffer must reach that register for this sender's block to be read
                ' in full.
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * i) = CType(MBVariable.MBRdRegBuf(RegIndex + 54 + i) And &HFF, Byte)
                CnfgSnd67Prm.Snd7HighAlrmStr((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(RegIndex + 54 + i) >> 8) And &HFF, Byte)
            Next

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("InitSetCnfgSnd7Prm() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub


End Class
End Namespace
