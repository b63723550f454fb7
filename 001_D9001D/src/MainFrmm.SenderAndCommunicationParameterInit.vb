' Copies configuration blocks between the register buffers and the form's configuration
' structures. The Get routines pack a structure into MBWrRegBuf, and the Set routines unpack
' MBRdRegBuf into a structure. Each block spans 128 registers at base 896, 1024 or 1152. Offset 0
' holds the init mark &HAAAA and offset 1 a checksum slot, and a block whose mark differs is
' rejected right after the mark is handled. Byte arrays are stored two bytes per register, and
' signed values as 16-bit two's complement. Each routine returns 1 on success, or 0 on a bad mark
' or any exception.
Imports System.Math
Imports Microsoft.VisualBasic

Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Management
Namespace D9001D
Partial Public Class MainFrmm
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' InitSetCnfgCommPrm fills this from read registers 1152 to 1279. When the mark check fails,
	''' only BlockInitMark and BlockChckSum change and every other field keeps its earlier value.
	''' </summary>
	Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr

	''' <summary>
	''' Packs CnfgSnd45Prm into write registers 896 to 1023. Sender 4 fills offsets 2 to 64 and
	''' sender 5 fills offsets 65 to 127. Both use the same layout: type, four limits, a 32-entry
	''' table, an 8-register name and two 9-register alarm strings. InitSetCnfgSnd67Prm reads
	''' exactly this layout at its own base.
	''' </summary>
	Private Function InitGetCnfgSnd45Prm() As Byte

		Try
			Dim i, j As Integer
			Dim ChckSum As UShort
			Dim RetVal As Byte

			RetVal = 0

			j = 896

			MBVariable.MBWrRegBuf(j + 0) = CnfgSnd45Prm.BlockInitMark
			' Register 1 is set to zero and stays zero, because the computed checksum is stored in
			' ChckSumBuf(8) instead.
			MBVariable.MBWrRegBuf(j + 1) = 0

			' With a wrong mark, only registers 896 and 897 are written, the result is 0, and
			' ChckSumBuf(8) keeps its previous value.
			If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then
				Return RetVal
			End If

			MBVariable.MBWrRegBuf(j + 2) = CnfgSnd45Prm.Snd4TypParam
			' Masking with &HFFFF turns a signed limit into its two's-complement bit pattern, so
			' -5 becomes 65531 and CUShort accepts it without overflow.
			MBVariable.MBWrRegBuf(j + 3) = CUShort(CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)
			MBVariable.MBWrRegBuf(j + 4) = CUShort(CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)
			MBVariable.MBWrRegBuf(j + 5) = CUShort(CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)
			MBVariable.MBWrRegBuf(j + 6) = CUShort(CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)
			For i = 0 To 31
				MBVariable.MBWrRegBuf(j + 7 + i) = CUShort(CnfgSnd45Prm.Snd4Table(i) And &HFFFF)
			Next

			For i = 0 To 7
				' Each register holds two bytes, with the odd-index byte high and the even-index
				' byte low. Bytes &H41 at index 0 and &H42 at index 1 give &H4241. The 16 name
				' bytes take 8 registers, at offsets 39 to 46.
				MBVariable.MBWrRegBuf(j + 39 + i) = ((CUShort(CnfgSnd45Prm.Snd4NameStr(2 * i + 1)) << 8) And &HFF00US)
				MBVariable.MBWrRegBuf(j + 39 + i) = MBVariable.MBWrRegBuf(j + 39 + i) + CnfgSnd45Prm.Snd4NameStr(2 * i)
			Next

			For i = 0 To 8
				' Alarm strings are 18 bytes, so each takes 9 registers: offsets 47 to 55 for the
				' low string and 56 to 64 for the high string.
				MBVariable.MBWrRegBuf(j + 47 + i) = ((CUShort(CnfgSnd45Prm.Snd4LowAlrmStr(2 * i + 1)) << 8) And &HFF00US)
				MBVariable.MBWrRegBuf(j + 47 + i) = MBVariable.MBWrRegBuf(j + 47 + i) + CnfgSnd45Prm.Snd4LowAlrmStr(2 * i)
			Next

			For i = 0 To 8
				MBVariable.MBWrRegBuf(j + 56 + i) = ((CUShort(CnfgSnd45Prm.Snd4HighAlrmStr(2 * i + 1)) << 8) And &HFF00US)
				MBVariable.MBWrRegBuf(j + 56 + i) = MBVariable.MBWrRegBuf(j + 56 + i) + CnfgSnd45Prm.Snd4HighAlrmStr(2 * i)
			Next


			' Sender 5 repeats sender 4's layout shifted by 63 registers, ending at offset 127,
			' the last register of the block.
			MBVariable.MBWrRegBuf(j + 65) = CnfgSnd45Prm.Snd5TypParam
			MBVariable.MBWrRegBuf(j + 66) = CUShort(CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)
			MBVariable.MBWrRegBuf(j + 67) = CUShort(CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)
			MBVariable.MBWrRegBuf(j + 68) = CUShort(CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)
			MBVariable.MBWrRegBuf(j + 69) = CUShort(CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)

			For i = 0 To 31
				MBVariable.MBWrRegBuf(j + 70 + i) = CUShort(CnfgSnd45Prm.Snd5Table(i) And &HFFFF)
			Next

			For i = 0 To 7
				MBVariable.MBWrRegBuf(j + 102 + i) = ((CUShort(CnfgSnd45Prm.Snd5NameStr(2 * i + 1)) << 8) And &HFF00US)
				MBVariable.MBWrRegBuf(j + 102 + i) = MBVariable.MBWrRegBuf(j + 102 + i) + CnfgSnd45Prm.Snd5NameStr(2 * i)
			Next

			For i = 0 To 8
				MBVariable.MBWrRegBuf(j + 110 + i) = ((CUShort(CnfgSnd45Prm.Snd5LowAlrmStr(2 * i + 1)) << 8) And &HFF00US)
				MBVariable.MBWrRegBuf(j + 110 + i) = MBVariable.MBWrRegBuf(j + 110 + i) + CnfgSnd45Prm.Snd5LowAlrmStr(2 * i)
			Next

			For i = 0 To 8
				MBVariable.MBWrRegBuf(j + 119 + i) = ((CUShort(CnfgSnd45Prm.Snd5HighAlrmStr(2 * i + 1)) << 8) And &HFF00US)
				MBVariable.MBWrRegBuf(j + 119 + i) = MBVariable.MBWrRegBuf(j + 119 + i) + CnfgSnd45Prm.Snd5HighAlrmStr(2 * i)
			Next

			' Adds the low and high byte of every register from offset 2 to 127, which is 252
			' bytes, leaving out the mark and register 1. The largest possible sum is 252 × 255 =
			' 64260, which fits in UShort, so the additions cannot overflow.
			ChckSum = 0
			For i = 2 To 127
				ChckSum = ChckSum + (MBVariable.MBWrRegBuf(j + i) And &HFF)
				ChckSum = ChckSum + (MBVariable.MBWrRegBuf(j + i) >> 8)
			Next
			ChckSumBuf(8) = ChckSum

			RetVal = 1

			Return RetVal

		Catch ex As Exception

			' The constant is False, so the message box never appears. Any exception simply yields
			' 0, possibly with the block only partly written and ChckSumBuf(8) not updated.
			Const ShowErrMsg As Boolean = False

			If ShowErrMsg Then
				MsgBox("InitGetCnfgSnd45Prm() : ---> " & ex.Message _
					   , MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
			End If

			Return 0

		End Try

	End Function

	''' <summary>
	''' Unpacks read registers 1024 to 1151 into CnfgSnd67Prm for senders 6 and 7. It uses the same
	''' offsets that the Get routines pack, so the two sides must change together.
	''' </summary>
	Private Function InitSetCnfgSnd67Prm() As Byte

		Try
			Dim i As Integer
			Dim j As Integer
			Dim RetVal As Byte

			RetVal = 0

			j = 1024

			' Mark and checksum are copied before the mark test, so they are overwritten even when
			' the block is rejected. The stored checksum is only copied and never compared against
			' a recomputed sum.
			CnfgSnd67Prm.BlockInitMark = MBVariable.MBRdRegBuf(j + 0)
			CnfgSnd67Prm.BlockChckSum = MBVariable.MBRdRegBuf(j + 1)

			If (CnfgSnd67Prm.BlockInitMark <> &HAAAA) Then
				Return RetVal
			End If

			CnfgSnd67Prm.Snd6TypParam = MBVariable.MBRdRegBuf(j + 2)
			' (x Xor &H8000) - &H8000 sign-extends a 16-bit register. For example, 65531 gives
			' 32763 - 32768 = -5, and 100 gives 32868 - 32768 = 100, so the result always lies
			' within the range of CShort.
			CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBVariable.MBRdRegBuf(j + 3) Xor &H8000) - &H8000)
			CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBVariable.MBRdRegBuf(j + 4) Xor &H8000) - &H8000)
			CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBVariable.MBRdRegBuf(j + 5) Xor &H8000) - &H8000)
			CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBVariable.MBRdRegBuf(j + 6) Xor &H8000) - &H8000)
			For i = 0 To 31
				CnfgSnd67Prm.Snd6Table(i) = CShort((MBVariable.MBRdRegBuf(j + 7 + i) Xor &H8000) - &H8000)
			Next

			For i = 0 To 7
				' The low byte goes to the even index and the high byte to the odd index,
				' reversing the packing done in the Get routines.
				CnfgSnd67Prm.Snd6NameStr(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 39 + i) And &HFF)
				CnfgSnd67Prm.Snd6NameStr(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 39 + i) >> 8) And &HFF)
			Next

			For i = 0 To 8
				CnfgSnd67Prm.Snd6LowAlrmStr(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 47 + i) And &HFF)
				CnfgSnd67Prm.Snd6LowAlrmStr(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 47 + i) >> 8) And &HFF)
			Next

			For i = 0 To 8
				CnfgSnd67Prm.Snd6HighAlrmStr(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 56 + i) And &HFF)
				CnfgSnd67Prm.Snd6HighAlrmStr(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 56 + i) >> 8) And &HFF)
			Next


			' Sender 7 fields come from offsets 65 to 127, mirroring sender 6 shifted by 63
			' registers.
			CnfgSnd67Prm.Snd7TypParam = MBVariable.MBRdRegBuf(j + 65)
			CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBVariable.MBRdRegBuf(j + 66) Xor &H8000) - &H8000)
			CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBVariable.MBRdRegBuf(j + 67) Xor &H8000) - &H8000)
			CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBVariable.MBRdRegBuf(j + 68) Xor &H8000) - &H8000)
			CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBVariable.MBRdRegBuf(j + 69) Xor &H8000) - &H8000)
			For i = 0 To 31
				CnfgSnd67Prm.Snd7Table(i) = CShort((MBVariable.MBRdRegBuf(j + 70 + i) Xor &H8000) - &H8000)
			Next

			For i = 0 To 7
				CnfgSnd67Prm.Snd7NameStr(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 102 + i) And &HFF)
				CnfgSnd67Prm.Snd7NameStr(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 102 + i) >> 8) And &HFF)
			Next

			For i = 0 To 8
				CnfgSnd67Prm.Snd7LowAlrmStr(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 110 + i) And &HFF)
				CnfgSnd67Prm.Snd7LowAlrmStr(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 110 + i) >> 8) And &HFF)
			Next

			For i = 0 To 8
				CnfgSnd67Prm.Snd7HighAlrmStr(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 119 + i) And &HFF)
				CnfgSnd67Prm.Snd7HighAlrmStr(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 119 + i) >> 8) And &HFF)
			Next

			RetVal = 1

			Return RetVal

		Catch ex As Exception

			Const ShowErrMsg As Boolean = False

			If ShowErrMsg Then
				MsgBox("InitSetCnfgSnd67Prm() : ---> " & ex.Message _
					   , MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
			End If

			' An exception part-way through leaves the fields already assigned with their new
			' values and the later ones with their old values.
			Return 0

		End Try

	End Function

	''' <summary>
	''' Same packing as InitGetCnfgSnd45Prm, but for CnfgSnd67Prm at base 1024, with the checksum
	''' going to ChckSumBuf(9).
	''' </summary>
	Private Function InitGetCnfgSnd67Prm() As Byte

		Try
			Dim i, j As Integer
			Dim ChckSum As UShort
			Dim RetVal As Byte

			RetVal = 0

			j = 1024

			MBVariable.MBWrRegBuf(j + 0) = CnfgSnd67Prm.BlockInitMark
			MBVariable.MBWrRegBuf(j + 1) = 0

			' A rejected block writes only registers 1024 and 1025 and leaves ChckSumBuf(9)
			' unchanged.
			If (CnfgSnd67Prm.BlockInitMark <> &HAAAA) Then
				Return RetVal
			End If

			MBVariable.MBWrRegBuf(j + 2) = CnfgSnd67Prm.Snd6TypParam
			MBVariable.MBWrRegBuf(j + 3) = CUShort(CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)
			MBVariable.MBWrRegBuf(j + 4) = CUShort(CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)
			MBVariable.MBWrRegBuf(j + 5) = CUShort(CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)
			MBVariable.MBWrRegBuf(j + 6) = CUShort(CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)
			For i = 0 To 31
				MBVariable.MBWrRegBuf(j + 7 + i) = CUShort(CnfgSnd67Prm.Snd6Table(i) And &HFFFF)
			Next

			For i = 0 To 7
				MBVariable.MBWrRegBuf(j + 39 + i) = ((CUShort(CnfgSnd67Prm.Snd6NameStr(2 * i + 1)) << 8) And &HFF00US)
				MBVariable.MBWrRegBuf(j + 39 + i) = MBVariable.MBWrRegBuf(j + 39 + i) + CnfgSnd67Prm.Snd6NameStr(2 * i)
			Next

			For i = 0 To 8
				MBVariable.MBWrRegBuf(j + 47 + i) = ((CUShort(CnfgSnd67Prm.Snd6LowAlrmStr(2 * i + 1)) << 8) And &HFF00US)
				MBVariable.MBWrRegBuf(j + 47 + i) = MBVariable.MBWrRegBuf(j + 47 + i) + CnfgSnd67Prm.Snd6LowAlrmStr(2 * i)
			Next

			For i = 0 To 8
				MBVariable.MBWrRegBuf(j + 56 + i) = ((CUShort(CnfgSnd67Prm.Snd6HighAlrmStr(2 * i + 1)) << 8) And &HFF00US)
				MBVariable.MBWrRegBuf(j + 56 + i) = MBVariable.MBWrRegBuf(j + 56 + i) + CnfgSnd67Prm.Snd6HighAlrmStr(2 * i)
			Next


			MBVariable.MBWrRegBuf(j + 65) = CnfgSnd67Prm.Snd7TypParam
			MBVariable.MBWrRegBuf(j + 66) = CUShort(CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)
			MBVariable.MBWrRegBuf(j + 67) = CUShort(CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)
			MBVariable.MBWrRegBuf(j + 68) = CUShort(CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)
			MBVariable.MBWrRegBuf(j + 69) = CUShort(CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)
			For i = 0 To 31
				MBVariable.MBWrRegBuf(j + 70 + i) = CUShort(CnfgSnd67Prm.Snd7Table(i) And &HFFFF)
			Next

			For i = 0 To 7
				MBVariable.MBWrRegBuf(j + 102 + i) = ((CUShort(CnfgSnd67Prm.Snd7NameStr(2 * i + 1)) << 8) And &HFF00US)
				MBVariable.MBWrRegBuf(j + 102 + i) = MBVariable.MBWrRegBuf(j + 102 + i) + CnfgSnd67Prm.Snd7NameStr(2 * i)
			Next

			For i = 0 To 8
				MBVariable.MBWrRegBuf(j + 110 + i) = ((CUShort(CnfgSnd67Prm.Snd7LowAlrmStr(2 * i + 1)) << 8) And &HFF00US)
				MBVariable.MBWrRegBuf(j + 110 + i) = MBVariable.MBWrRegBuf(j + 110 + i) + CnfgSnd67Prm.Snd7LowAlrmStr(2 * i)
			Next

			For i = 0 To 8
				MBVariable.MBWrRegBuf(j + 119 + i) = ((CUShort(CnfgSnd67Prm.Snd7HighAlrmStr(2 * i + 1)) << 8) And &HFF00US)
				MBVariable.MBWrRegBuf(j + 119 + i) = MBVariable.MBWrRegBuf(j + 119 + i) + CnfgSnd67Prm.Snd7HighAlrmStr(2 * i)
			Next

			ChckSum = 0
			' Same 252-byte sum over offsets 2 to 127 as for senders 4 and 5, so it also stays at
			' or below 64260.
			For i = 2 To 127
				ChckSum = ChckSum + (MBVariable.MBWrRegBuf(j + i) And &HFF)
				ChckSum = ChckSum + (MBVariable.MBWrRegBuf(j + i) >> 8)
			Next
			ChckSumBuf(9) = ChckSum

			RetVal = 1

			Return RetVal

		Catch ex As Exception

			Const ShowErrMsg As Boolean = False

			If ShowErrMsg Then
				MsgBox("InitGetCnfgSnd67Prm() : ---> " & ex.Message _
					   , MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
			End If

			Return 0

		End Try

	End Function

	''' <summary>
	''' Unpacks read registers 1152 to 1279 into the byte-array fields of CnfgCommPrm. No signed
	''' values appear here, only byte pairs split low byte first.
	''' </summary>
	Private Function InitSetCnfgCommPrm() As Byte

		Try
			Dim i As Integer
			Dim j As Integer
			Dim RetVal As Byte

			RetVal = 0

			j = 1152

			CnfgCommPrm.BlockInitMark = MBVariable.MBRdRegBuf(j + 0)
			CnfgCommPrm.BlockChckSum = MBVariable.MBRdRegBuf(j + 1)

			If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
				Return RetVal
			End If

			' Each pass fills one byte pair of three 22-byte arrays, from offsets 2 to 12, 13 to
			' 23 and 24 to 34.
			For i = 0 To 10
				CnfgCommPrm.EngineSiteID(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 2 + i) And &HFF)
				CnfgCommPrm.EngineSiteID(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 2 + i) >> 8) And &HFF)
				CnfgCommPrm.EngineSerialNo(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 13 + i) And &HFF)
				CnfgCommPrm.EngineSerialNo(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 13 + i) >> 8) And &HFF)
				CnfgCommPrm.PingAddress(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 24 + i) And &HFF)
				CnfgCommPrm.PingAddress(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 24 + i) >> 8) And &HFF)
			Next

			' This loop does not follow register order. It fills eight 16-byte arrays, four from
			' offsets 35, 43, 51 and 59, and four from offsets 83, 91, 99 and 107, each pass
			' taking the i-th register of every field.
			For i = 0 To 7
				CnfgCommPrm.PhoneNumber1(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 35 + i) And &HFF)
				CnfgCommPrm.PhoneNumber1(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 35 + i) >> 8) And &HFF)
				CnfgCommPrm.PhoneNumber2(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 43 + i) And &HFF)
				CnfgCommPrm.PhoneNumber2(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 43 + i) >> 8) And &HFF)
				CnfgCommPrm.PhoneNumber3(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 51 + i) And &HFF)
				CnfgCommPrm.PhoneNumber3(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 51 + i) >> 8) And &HFF)
				CnfgCommPrm.PhoneNumber4(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 59 + i) And &HFF)
				CnfgCommPrm.PhoneNumber4(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 59 + i) >> 8) And &HFF)

				CnfgCommPrm.APNUserName(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 83 + i) And &HFF)
				CnfgCommPrm.APNUserName(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 83 + i) >> 8) And &HFF)

				CnfgCommPrm.APNPassword(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 91 + i) And &HFF)
				CnfgCommPrm.APNPassword(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 91 + i) >> 8) And &HFF)

				CnfgCommPrm.APNName(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 99 + i) And &HFF)
				CnfgCommPrm.APNName(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 99 + i) >> 8) And &HFF)

				CnfgCommPrm.SMSServCenterNo(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 107 + i) And &HFF)
				CnfgCommPrm.SMSServCenterNo(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 107 + i) >> 8) And &HFF)
			Next

			' Fills 20 bytes from offsets 67 to 76. A 21st byte is then taken from only the low
			' half of offset 77.
			For i = 0 To 9
				CnfgCommPrm.DNSDomainNameExtn(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 67 + i) And &HFF)
				CnfgCommPrm.DNSDomainNameExtn(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 67 + i) >> 8) And &HFF)
			Next
			CnfgCommPrm.DNSDomainNameExtn(20) = CByte(MBVariable.MBRdRegBuf(j + 77) And &HFF)


			' Each of these fields is 4 bytes from two consecutive registers. For example, &HA8C0
			' at offset 115 gives NetworkIP(0) = &HC0 and NetworkIP(1) = &HA8. AnnunciatorIP comes
			' from offsets 81 and 82, which lie between the domain name and the APN fields.
			For i = 0 To 1
				CnfgCommPrm.NetworkIP(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 115 + i) And &HFF)
				CnfgCommPrm.NetworkIP(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 115 + i) >> 8) And &HFF)
				CnfgCommPrm.GatewayIP(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 117 + i) And &HFF)
				CnfgCommPrm.GatewayIP(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 117 + i) >> 8) And &HFF)
				CnfgCommPrm.SubnetMask(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 119 + i) And &HFF)
				CnfgCommPrm.SubnetMask(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 119 + i) >> 8) And &HFF)

				CnfgCommPrm.UserIPNumber1(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 121 + i) And &HFF)
				CnfgCommPrm.UserIPNumber1(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 121 + i) >> 8) And &HFF)
				CnfgCommPrm.UserIPNumber2(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 123 + i) And &HFF)
				CnfgCommPrm.UserIPNumber2(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 123 + i) >> 8) And &HFF)
				CnfgCommPrm.UserIPNumber3(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 125 + i) And &HFF)
				CnfgCommPrm.UserIPNumber3(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 125 + i) >> 8) And &HFF)
				CnfgCommPrm.AnnunciatorIP(2 * i) = CByte(MBVariable.MBRdRegBuf(j + 81 + i) And &HFF)
				CnfgCommPrm.AnnunciatorIP(2 * i + 1) = CByte((MBVariable.MBRdRegBuf(j + 81 + i) >> 8) And &HFF)
			Next

			' The last register of the block, offset 127, is split into two single-byte fields.
			CnfgCommPrm.DummyByte1 = CByte(MBVariable.MBRdRegBuf(j + 127) And &HFF)
			CnfgCommPrm.DummyByte2 = CByte((MBVariable.MBRdRegBuf(j + 127) >> 8) And &HFF)

			RetVal = 1

			Return RetVal

		Catch ex As Exception

			Const ShowErrMsg As Boolean = False

			If ShowErrMsg Then
				MsgBox("InitSetCnfgCommPrm() : ---> " & ex.Message _
					   , MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
			End If

			' With the message box disabled, an exception silently returns 0 and leaves
			' CnfgCommPrm partly updated.
			Return 0

		End Try

	End Function
End Class
End Namespace
