' Moves the parameter sets of sounds 0 to 5 between 16-bit register buffers and three structure
' fields. Each pair of sounds uses one block of 128 registers, starting at registers 640, 768 and
' 896. The InitSet functions unpack MBRdRegBuf into CnfgSnd01Prm, CnfgSnd23Prm and CnfgSnd45Prm,
' turning registers into signed limits and tables and splitting text registers into byte pairs.
' The InitGet functions pack the structures back into MBWrRegBuf at the same offsets and store a
' byte-sum checksum in ChckSumBuf. A block is processed only when its first register holds &HAAAA;
' each function returns 1 on success and 0 on a missing mark or any exception.
Imports Microsoft.VisualBasic
Imports System
Imports System.IO.Ports
Imports System.Resources
Imports System.Security.Permissions
Imports StrFmtNmspc
Imports WMPLib
Imports AxWMPLib

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' These hold the decoded parameter blocks, filled by the InitSet functions from MBRdRegBuf and
	''' read by the InitGet functions when rebuilding MBWrRegBuf, so an InitGet call packs whatever
	''' the structure held at that moment.
	''' </summary>
	Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr
	Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr
	Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr


#Region "Init const. for setting sounds 0..1 parameters function:"
	''' <summary>
	''' Decodes the block at register 640 into CnfgSnd01Prm. Registers 2 to 64 hold sound 0, and
	''' registers 65 to 127 repeat the same layout for sound 1, with each field 63 registers later.
	''' </summary>
	Private Function InitSetCnfgSnd01Prm() As Byte

		Dim Idx As Integer
		Dim StartAddrRd As Integer
		Dim InitRes As Byte = CByte(&H0)

		Try

			' 16 * 40 = 640 is the first register of this 128-register block; the 2..3 block
			' starts 128 registers later at 768.
			StartAddrRd = (16 * 40)
			' Init data:
			CnfgSnd01Prm.BlockInitMark = MBRdRegBuf(StartAddrRd + 0)
			' The checksum is stored as read and is not compared with the data here.
			CnfgSnd01Prm.BlockChckSum = MBRdRegBuf(StartAddrRd + 1)

			' Insert supervision of Init Mark here:
			If (CnfgSnd01Prm.BlockInitMark <> &HAAAA) Then
				' With a missing mark only BlockInitMark and BlockChckSum have changed; every
				' other field keeps its previous value and the caller gets 0.
				Return (InitRes)
			End If

			' The type word is copied unchanged, while the limits and table below are stored as
			' signed 16-bit values.
			CnfgSnd01Prm.Snd0TypParam = MBRdRegBuf(StartAddrRd + 2)
			' XOR with &H8000 followed by subtracting &H8000 reinterprets an unsigned register as
			' two's-complement signed. For example, &HFFFE gives 32766 - 32768 = -2, while 5 gives
			' 32773 - 32768 = 5, so the result always fits in a Short.
			CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBRdRegBuf(StartAddrRd + 3) Xor &H8000) - &H8000)
			CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBRdRegBuf(StartAddrRd + 4) Xor &H8000) - &H8000)
			CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBRdRegBuf(StartAddrRd + 5) Xor &H8000) - &H8000)
			CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBRdRegBuf(StartAddrRd + 6) Xor &H8000) - &H8000)
			' Registers 7 to 38 hold the 32 table entries, each sign-converted the same way.
			For Idx = 0 To 31
				CnfgSnd01Prm.Snd0Table(Idx) = CShort((MBRdRegBuf(StartAddrRd + 7 + Idx) Xor &H8000) - &H8000)
			Next Idx
			' Text is packed two characters per register, low byte first: register &H4241 yields
			' bytes &H41 then &H42. The 8 registers 39 to 46 therefore fill 16 name bytes.
			For Idx = 0 To 7
				CnfgSnd01Prm.Snd0NameStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 39 + Idx) And &HFF))
				CnfgSnd01Prm.Snd0NameStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 39 + Idx) >> 8) And &HFF))
			Next Idx
			' Registers 47 to 55 give 18 bytes of low-alarm text, and registers 56 to 64 in the
			' next loop give 18 bytes of high-alarm text.
			For Idx = 0 To 8
				CnfgSnd01Prm.Snd0LowAlrmStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 47 + Idx) And &HFF))
				CnfgSnd01Prm.Snd0LowAlrmStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 47 + Idx) >> 8) And &HFF))
			Next Idx
			For Idx = 0 To 8
				CnfgSnd01Prm.Snd0HighAlrmStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 56 + Idx) And &HFF))
				CnfgSnd01Prm.Snd0HighAlrmStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 56 + Idx) >> 8) And &HFF))
			Next Idx

			' Sound 1 repeats the sound 0 layout: type at 65, limits at 66 to 69, table at 70 to
			' 101, name at 102 to 109, low-alarm text at 110 to 118 and high-alarm text at 119 to
			' 127.
			CnfgSnd01Prm.Snd1TypParam = MBRdRegBuf(StartAddrRd + 65)
			CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBRdRegBuf(StartAddrRd + 66) Xor &H8000) - &H8000)
			CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBRdRegBuf(StartAddrRd + 67) Xor &H8000) - &H8000)
			CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBRdRegBuf(StartAddrRd + 68) Xor &H8000) - &H8000)
			CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBRdRegBuf(StartAddrRd + 69) Xor &H8000) - &H8000)
			For Idx = 0 To 31
				CnfgSnd01Prm.Snd1Table(Idx) = CShort((MBRdRegBuf(StartAddrRd + 70 + Idx) Xor &H8000) - &H8000)
			Next Idx
			For Idx = 0 To 7
				CnfgSnd01Prm.Snd1NameStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 102 + Idx) And &HFF))
				CnfgSnd01Prm.Snd1NameStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 102 + Idx) >> 8) And &HFF))
			Next Idx
			For Idx = 0 To 8
				CnfgSnd01Prm.Snd1LowAlrmStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 110 + Idx) And &HFF))
				CnfgSnd01Prm.Snd1LowAlrmStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 110 + Idx) >> 8) And &HFF))
			Next Idx
			For Idx = 0 To 8
				CnfgSnd01Prm.Snd1HighAlrmStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 119 + Idx) And &HFF))
				CnfgSnd01Prm.Snd1HighAlrmStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 119 + Idx) >> 8) And &HFF))
			Next Idx

			InitRes = CByte(&H1)	'Successful end
			Return (InitRes)

		Catch ex As Exception

			If (False) Then
				MsgBox("InitSetCnfgSnd01Prm() : ---> " + ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
			' Any exception, such as an index beyond a buffer or array bound, ends the decode with
			' 0 and leaves the fields assigned so far in place.
			Return (&H0)
		End Try
	End Function

	''' <summary>
	''' Encodes CnfgSnd01Prm back into MBWrRegBuf at the same offsets InitSetCnfgSnd01Prm reads,
	''' then computes the block checksum.
	''' </summary>
	Private Function InitGetCnfgSnd01Prm() As Byte

		Dim Idx As Integer
		Dim StartAddrRd As Integer
		Dim InitRes As Byte = CByte(&H0)
		Dim ChckSumTemp As UShort


		Try
			StartAddrRd = (16 * 40)
			' The mark is copied before it is checked, so the header register in the write buffer
			' always matches the structure, even when the block is rejected.
			MBWrRegBuf(StartAddrRd + 0) = CnfgSnd01Prm.BlockInitMark
			' Register 1 is written as zero; the computed sum goes to ChckSumBuf(6) rather than
			' into this register.
			MBWrRegBuf(StartAddrRd + 1) = CUShort(&H0)	' 2 bytes Checksum
			If (CnfgSnd01Prm.BlockInitMark <> (&HAAAA)) Then
				' On a bad mark, data registers 2 to 127 keep their earlier contents and
				' ChckSumBuf(6) is not updated.
				Return (InitRes)
			End If
			MBWrRegBuf(StartAddrRd + 2) = CnfgSnd01Prm.Snd0TypParam
			' And &HFFFF turns the Short into its unsigned bit pattern, reversing the decoder's
			' XOR conversion: -2 becomes 65534 (&HFFFE).
			MBWrRegBuf(StartAddrRd + 3) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)
			MBWrRegBuf(StartAddrRd + 4) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)
			MBWrRegBuf(StartAddrRd + 5) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)
			MBWrRegBuf(StartAddrRd + 6) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)
			For Idx = 0 To 31
				MBWrRegBuf(StartAddrRd + 7 + Idx) = CUShort(CnfgSnd01Prm.Snd0Table(Idx) And &HFFFF)
			Next Idx
			For Idx = 0 To 7
				' The odd-indexed byte goes into the high half and the even-indexed byte is added
				' into the low half. The low 8 bits are zero after the shift and mask, so the
				' addition acts as a bitwise OR; for example, bytes &H41 and &H42 give &H4241.
				MBWrRegBuf(StartAddrRd + 39 + Idx) = CUShort(CUShort(CUShort(CnfgSnd01Prm.Snd0NameStr(2 * Idx + 1)) << 8) And (&HFF00))
				MBWrRegBuf(StartAddrRd + 39 + Idx) += CnfgSnd01Prm.Snd0NameStr(2 * Idx)
			Next Idx
			For Idx = 0 To 8
				MBWrRegBuf(StartAddrRd + 47 + Idx) = CUShort(CUShort(CUShort(CnfgSnd01Prm.Snd0LowAlrmStr(2 * Idx + 1)) << 8) And (&HFF00))
				MBWrRegBuf(StartAddrRd + 47 + Idx) += CnfgSnd01Prm.Snd0LowAlrmStr(2 * Idx)
			Next Idx
			For Idx = 0 To 8
				MBWrRegBuf(StartAddrRd + 56 + Idx) = CUShort(CUShort(CUShort(CnfgSnd01Prm.Snd0HighAlrmStr(2 * Idx + 1)) << 8) And (&HFF00))
				MBWrRegBuf(StartAddrRd + 56 + Idx) += CnfgSnd01Prm.Snd0HighAlrmStr(2 * Idx)
			Next Idx

			' Sound 1 fields go to registers 65 to 127, mirroring the offsets InitSetCnfgSnd01Prm
			' reads.
			MBWrRegBuf(StartAddrRd + 65) = CnfgSnd01Prm.Snd1TypParam
			MBWrRegBuf(StartAddrRd + 66) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)
			MBWrRegBuf(StartAddrRd + 67) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)
			MBWrRegBuf(StartAddrRd + 68) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)
			MBWrRegBuf(StartAddrRd + 69) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)
			For Idx = 0 To 31
				MBWrRegBuf(StartAddrRd + 70 + Idx) = CUShort(CnfgSnd01Prm.Snd1Table(Idx) And &HFFFF)
			Next Idx
			For Idx = 0 To 7
				MBWrRegBuf(StartAddrRd + 102 + Idx) = CUShort(CUShort(CUShort(CnfgSnd01Prm.Snd1NameStr((2 * Idx) + 1)) << 8) And (&HFF00))
				MBWrRegBuf(StartAddrRd + 102 + Idx) += CnfgSnd01Prm.Snd1NameStr(2 * Idx)
			Next Idx
			For Idx = 0 To 8
				MBWrRegBuf(StartAddrRd + 110 + Idx) = CUShort(CUShort(CUShort(CnfgSnd01Prm.Snd1LowAlrmStr(2 * Idx + 1)) << 8) And (&HFF00))
				MBWrRegBuf(StartAddrRd + 110 + Idx) += CnfgSnd01Prm.Snd1LowAlrmStr(2 * Idx)
			Next Idx
			For Idx = 0 To 8
				MBWrRegBuf(StartAddrRd + 119 + Idx) = CUShort(CUShort(CUShort(CnfgSnd01Prm.Snd1HighAlrmStr(2 * Idx + 1)) << 8) And (&HFF00))
				MBWrRegBuf(StartAddrRd + 119 + Idx) += CnfgSnd01Prm.Snd1HighAlrmStr(2 * Idx)
			Next Idx

			ChckSumTemp = CUShort(0)
			' Sums the low and high bytes of every data register from 2 to 127, skipping the mark
			' and checksum words. The largest possible total is 126 * 2 * 255 = 64260, so the
			' UShort sum cannot overflow.
			For Idx = 2 To 127
				ChckSumTemp = CUShort(ChckSumTemp + (MBWrRegBuf(StartAddrRd + Idx) And &HFF) + CUShort(MBWrRegBuf(StartAddrRd + Idx) >> 8))
			Next Idx
			' Slot 6 of ChckSumBuf belongs to this block; the 2..3 block uses slot 7.
			ChckSumBuf(6) = ChckSumTemp

			InitRes = CByte(&H1)	'Successful end
			Return (InitRes)

		Catch ex As Exception

			If (False) Then
				MsgBox("InitGetCnfgSnd01Prm() : ---> " + ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
			' An exception returns 0 and can leave the block partly written, with ChckSumBuf(6)
			' still holding its earlier value.
			Return (&H0)
		End Try
	End Function
#End Region

#Region "Init const. for setting sounds 2..3 parameters function:"
	''' <summary>
	''' Applies the same decoding as InitSetCnfgSnd01Prm to sounds 2 and 3, reading the block that
	''' starts at register 768 (16 * 48).
	''' </summary>
	Private Function InitSetCnfgSnd23Prm() As Byte

		Dim Idx As Integer
		Dim StartAddrRd As Integer
		Dim InitRes As Byte = CByte(&H0)

		Try

			StartAddrRd = (16 * 48)
			' Init data:
			CnfgSnd23Prm.BlockInitMark = MBRdRegBuf(StartAddrRd + 0)
			CnfgSnd23Prm.BlockChckSum = MBRdRegBuf(StartAddrRd + 1)

			' Insert supervision of Init Mark here:
			If (CnfgSnd23Prm.BlockInitMark <> &HAAAA) Then
				' As for sounds 0 and 1, a missing mark updates only the two header fields and
				' returns 0.
				Return (InitRes)
			End If

			' Sound 2 occupies registers 2 to 64 and sound 3 occupies registers 65 to 127, with
			' the same field offsets and conversions as the 0..1 block.
			CnfgSnd23Prm.Snd2TypParam = MBRdRegBuf(StartAddrRd + 2)
			CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBRdRegBuf(StartAddrRd + 3) Xor &H8000) - &H8000)
			CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBRdRegBuf(StartAddrRd + 4) Xor &H8000) - &H8000)
			CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBRdRegBuf(StartAddrRd + 5) Xor &H8000) - &H8000)
			CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBRdRegBuf(StartAddrRd + 6) Xor &H8000) - &H8000)
			For Idx = 0 To 31
				CnfgSnd23Prm.Snd2Table(Idx) = CShort((MBRdRegBuf(StartAddrRd + 7 + Idx) Xor &H8000) - &H8000)
			Next Idx
			For Idx = 0 To 7
				CnfgSnd23Prm.Snd2NameStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 39 + Idx) And &HFF))
				CnfgSnd23Prm.Snd2NameStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 39 + Idx) >> 8) And &HFF))
			Next Idx
			For Idx = 0 To 8
				CnfgSnd23Prm.Snd2LowAlrmStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 47 + Idx) And &HFF))
				CnfgSnd23Prm.Snd2LowAlrmStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 47 + Idx) >> 8) And &HFF))
			Next Idx
			For Idx = 0 To 8
				CnfgSnd23Prm.Snd2HighAlrmStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 56 + Idx) And &HFF))
				CnfgSnd23Prm.Snd2HighAlrmStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 56 + Idx) >> 8) And &HFF))
			Next Idx

			CnfgSnd23Prm.Snd3TypParam = MBRdRegBuf(StartAddrRd + 65)
			CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBRdRegBuf(StartAddrRd + 66) Xor &H8000) - &H8000)
			CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBRdRegBuf(StartAddrRd + 67) Xor &H8000) - &H8000)
			CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBRdRegBuf(StartAddrRd + 68) Xor &H8000) - &H8000)
			CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBRdRegBuf(StartAddrRd + 69) Xor &H8000) - &H8000)
			For Idx = 0 To 31
				CnfgSnd23Prm.Snd3Table(Idx) = CShort((MBRdRegBuf(StartAddrRd + 70 + Idx) Xor &H8000) - &H8000)
			Next Idx
			For Idx = 0 To 7
				CnfgSnd23Prm.Snd3NameStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 102 + Idx) And &HFF))
				CnfgSnd23Prm.Snd3NameStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 102 + Idx) >> 8) And &HFF))
			Next Idx
			For Idx = 0 To 8
				CnfgSnd23Prm.Snd3LowAlrmStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 110 + Idx) And &HFF))
				CnfgSnd23Prm.Snd3LowAlrmStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 110 + Idx) >> 8) And &HFF))
			Next Idx
			For Idx = 0 To 8
				CnfgSnd23Prm.Snd3HighAlrmStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 119 + Idx) And &HFF))
				CnfgSnd23Prm.Snd3HighAlrmStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 119 + Idx) >> 8) And &HFF))
			Next Idx

			InitRes = CByte(&H1)	'Successful end
			Return (InitRes)

		Catch ex As Exception

			If (False) Then
				MsgBox("InitSetCnfgSnd23Prm() : ---> " + ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
			Return (&H0)
		End Try
	End Function

	''' <summary>
	''' Packs CnfgSnd23Prm into MBWrRegBuf starting at register 768, using the same offsets, sign
	''' handling and byte packing as the 0..1 encoder.
	''' </summary>
	Private Function InitGetCnfgSnd23Prm() As Byte

		Dim Idx As Integer
		Dim StartAddrRd As Integer
		Dim InitRes As Byte = CByte(&H0)
		Dim ChckSumTemp As UShort


		Try
			StartAddrRd = (16 * 48)
			MBWrRegBuf(StartAddrRd + 0) = CnfgSnd23Prm.BlockInitMark
			MBWrRegBuf(StartAddrRd + 1) = CUShort(&H0)	' 2 bytes Checksum
			If (CnfgSnd23Prm.BlockInitMark <> (&HAAAA)) Then
				' As in the 0..1 encoder, a bad mark leaves the data registers and ChckSumBuf(7)
				' unchanged.
				Return (InitRes)
			End If
			MBWrRegBuf(StartAddrRd + 2) = CnfgSnd23Prm.Snd2TypParam
			MBWrRegBuf(StartAddrRd + 3) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)
			MBWrRegBuf(StartAddrRd + 4) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)
			MBWrRegBuf(StartAddrRd + 5) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)
			MBWrRegBuf(StartAddrRd + 6) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)
			For Idx = 0 To 31
				MBWrRegBuf(StartAddrRd + 7 + Idx) = CUShort(CnfgSnd23Prm.Snd2Table(Idx) And &HFFFF)
			Next Idx
			For Idx = 0 To 7
				MBWrRegBuf(StartAddrRd + 39 + Idx) = CUShort(CUShort(CUShort(CnfgSnd23Prm.Snd2NameStr(2 * Idx + 1)) << 8) And (&HFF00))
				MBWrRegBuf(StartAddrRd + 39 + Idx) += CnfgSnd23Prm.Snd2NameStr(2 * Idx)
			Next Idx
			For Idx = 0 To 8
				MBWrRegBuf(StartAddrRd + 47 + Idx) = CUShort(CUShort(CUShort(CnfgSnd23Prm.Snd2LowAlrmStr(2 * Idx + 1)) << 8) And (&HFF00))
				MBWrRegBuf(StartAddrRd + 47 + Idx) += CnfgSnd23Prm.Snd2LowAlrmStr(2 * Idx)
			Next Idx
			For Idx = 0 To 8
				MBWrRegBuf(StartAddrRd + 56 + Idx) = CUShort(CUShort(CUShort(CnfgSnd23Prm.Snd2HighAlrmStr(2 * Idx + 1)) << 8) And (&HFF00))
				MBWrRegBuf(StartAddrRd + 56 + Idx) += CnfgSnd23Prm.Snd2HighAlrmStr(2 * Idx)
			Next Idx

			MBWrRegBuf(StartAddrRd + 65) = CnfgSnd23Prm.Snd3TypParam
			MBWrRegBuf(StartAddrRd + 66) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)
			MBWrRegBuf(StartAddrRd + 67) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)
			MBWrRegBuf(StartAddrRd + 68) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)
			MBWrRegBuf(StartAddrRd + 69) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)
			For Idx = 0 To 31
				MBWrRegBuf(StartAddrRd + 70 + Idx) = CUShort(CnfgSnd23Prm.Snd3Table(Idx) And &HFFFF)
			Next Idx
			For Idx = 0 To 7
				MBWrRegBuf(StartAddrRd + 102 + Idx) = CUShort(CUShort(CUShort(CnfgSnd23Prm.Snd3NameStr((2 * Idx) + 1)) << 8) And (&HFF00))
				MBWrRegBuf(StartAddrRd + 102 + Idx) += CnfgSnd23Prm.Snd3NameStr(2 * Idx)
			Next Idx
			For Idx = 0 To 8
				MBWrRegBuf(StartAddrRd + 110 + Idx) = CUShort(CUShort(CUShort(CnfgSnd23Prm.Snd3LowAlrmStr(2 * Idx + 1)) << 8) And (&HFF00))
				MBWrRegBuf(StartAddrRd + 110 + Idx) += CnfgSnd23Prm.Snd3LowAlrmStr(2 * Idx)
			Next Idx
			For Idx = 0 To 8
				MBWrRegBuf(StartAddrRd + 119 + Idx) = CUShort(CUShort(CUShort(CnfgSnd23Prm.Snd3HighAlrmStr(2 * Idx + 1)) << 8) And (&HFF00))
				MBWrRegBuf(StartAddrRd + 119 + Idx) += CnfgSnd23Prm.Snd3HighAlrmStr(2 * Idx)
			Next Idx

			' Uses the same byte sum over registers 2 to 127 of this block, with the same 64260
			' upper bound.
			ChckSumTemp = CUShort(0)
			For Idx = 2 To 127
				ChckSumTemp = CUShort(ChckSumTemp + (MBWrRegBuf(StartAddrRd + Idx) And &HFF) + CUShort(MBWrRegBuf(StartAddrRd + Idx) >> 8))
			Next Idx
			' Slot 7 holds this block's checksum, next to slot 6 used by the 0..1 block.
			ChckSumBuf(7) = ChckSumTemp

			InitRes = CByte(&H1)	'Successful end
			Return (InitRes)

		Catch ex As Exception

			If (False) Then
				MsgBox("InitGetCnfgSnd23Prm() : ---> " + ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
			Return (&H0)
		End Try
	End Function
#End Region

#Region "Init const. for setting sounds 4..5 parameters function:"
	''' <summary>
	''' Decodes sounds 4 and 5 from the block at register 896 (16 * 56) into CnfgSnd45Prm, using the
	''' same layout, sign conversion and byte unpacking as the other two decoders.
	''' </summary>
	Private Function InitSetCnfgSnd45Prm() As Byte

		Dim Idx As Integer
		Dim StartAddrRd As Integer
		Dim InitRes As Byte = CByte(&H0)

		Try

			StartAddrRd = (16 * 56)
			' Init data:
			CnfgSnd45Prm.BlockInitMark = MBRdRegBuf(StartAddrRd + 0)
			CnfgSnd45Prm.BlockChckSum = MBRdRegBuf(StartAddrRd + 1)

			' Insert supervision of Init Mark here:
			If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then
				' A missing mark leaves every field except the two header words at its previous
				' value.
				Return (InitRes)
			End If

			CnfgSnd45Prm.Snd4TypParam = MBRdRegBuf(StartAddrRd + 2)
			CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBRdRegBuf(StartAddrRd + 3) Xor &H8000) - &H8000)
			CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBRdRegBuf(StartAddrRd + 4) Xor &H8000) - &H8000)
			CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBRdRegBuf(StartAddrRd + 5) Xor &H8000) - &H8000)
			CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBRdRegBuf(StartAddrRd + 6) Xor &H8000) - &H8000)
			For Idx = 0 To 31
				CnfgSnd45Prm.Snd4Table(Idx) = CShort((MBRdRegBuf(StartAddrRd + 7 + Idx) Xor &H8000) - &H8000)
			Next Idx
			For Idx = 0 To 7
				CnfgSnd45Prm.Snd4NameStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 39 + Idx) And &HFF))
				CnfgSnd45Prm.Snd4NameStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 39 + Idx) >> 8) And &HFF))
			Next Idx
			For Idx = 0 To 8
				CnfgSnd45Prm.Snd4LowAlrmStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 47 + Idx) And &HFF))
				CnfgSnd45Prm.Snd4LowAlrmStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 47 + Idx) >> 8) And &HFF))
			Next Idx
			For Idx = 0 To 8
				CnfgSnd45Prm.Snd4HighAlrmStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 56 + Idx) And &HFF))
				CnfgSnd45Prm.Snd4HighAlrmStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 56 + Idx) >> 8) And &HFF))
			Next Idx

			' Sound 5 fields are read from registers 65 to 127, 63 registers after the matching
			' sound 4 fields.
			CnfgSnd45Prm.Snd5TypParam = MBRdRegBuf(StartAddrRd + 65)
			CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBRdRegBuf(StartAddrRd + 66) Xor &H8000) - &H8000)
			CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBRdRegBuf(StartAddrRd + 67) Xor &H8000) - &H8000)
			CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBRdRegBuf(StartAddrRd + 68) Xor &H8000) - &H8000)
			CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBRdRegBuf(StartAddrRd + 69) Xor &H8000) - &H8000)
			For Idx = 0 To 31
				CnfgSnd45Prm.Snd5Table(Idx) = CShort((MBRdRegBuf(StartAddrRd + 70 + Idx) Xor &H8000) - &H8000)
			Next Idx
			For Idx = 0 To 7
				CnfgSnd45Prm.Snd5NameStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 102 + Idx) And &HFF))
				CnfgSnd45Prm.Snd5NameStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 102 + Idx) >> 8) And &HFF))
			Next Idx
			For Idx = 0 To 8
				CnfgSnd45Prm.Snd5LowAlrmStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 110 + Idx) And &HFF))
				CnfgSnd45Prm.Snd5LowAlrmStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 110 + Idx) >> 8) And &HFF))
			Next Idx
			For Idx = 0 To 8
				CnfgSnd45Prm.Snd5HighAlrmStr(2 * Idx) = CByte((MBRdRegBuf(StartAddrRd + 119 + Idx) And &HFF))
				CnfgSnd45Prm.Snd5HighAlrmStr(2 * Idx + 1) = CByte(((MBRdRegBuf(StartAddrRd + 119 + Idx) >> 8) And &HFF))
			Next Idx

			InitRes = CByte(&H1)	'Successful end
			Return (InitRes)

		Catch ex As Exception

			If (False) Then
				MsgBox("InitSetCnfgSnd45Prm() : ---> " + ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, MsgBxPrgTitleStr)
			End If
			' Returns 0 on any exception, the same as the other decoders, with the fields decoded
			' so far kept.
			Return (&H0)
		End Try
	End Function

#End Region

End Class
End Namespace
