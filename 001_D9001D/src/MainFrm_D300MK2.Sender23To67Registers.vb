' Converts the configuration of sensors 2 to 7 between in-memory structures and a flat array of
' 16-bit Modbus register values, in three blocks of 128 registers starting at &H300, &H380 and
' &H400. The InitSet functions read MBRdRegBuf into CnfgSnd45Prm or CnfgSnd67Prm. The InitGet
' functions write CnfgSnd23Prm, CnfgSnd45Prm or CnfgSnd67Prm into MBWrRegBuf and store a byte-sum
' checksum in ChckSumBuf. Every block has the same layout: init mark, checksum slot, then two
' sensor sub-blocks of 63 registers each. Each function returns 1 only when the block's init mark
' equals &HAAAA and every field is converted without an exception.
Imports D9001D.MBVariable
Imports D9001D.ConfigStrctr

Namespace D9001D
Partial Public Class MainFrm_D300MK2
	Inherits Form

#Region " Application of the Data Structures "
	'------------------------------------------
	Public CnfgSnd45Prm As Snd45PrmStrctr
	''' <summary>
	''' Form-level copies of the sensor 4/5 and sensor 6/7 configuration blocks; the InitSet
	''' functions fill them from MBRdRegBuf and the InitGet functions read them back into
	''' MBWrRegBuf.
	''' </summary>
	Public CnfgSnd67Prm As Snd67PrmStrctr

#End Region
	
#Region " Initialize Save and Get/Set for BigEndian Register Array - Configuration OXY2 / OXY3 / OXY4 / OXY5 Parameter "
	'-------------------------------------------------------------------------------------------------------
	Private Function InitGetCnfgSnd23Prm() As Byte
		' Checked UInt16 arithmetic cannot overflow here: 126 registers at most 255 + 255 each
		' gives 64260, which is below 65535.
		Dim ChkSum As UInt16
		Dim Idx, Offs As Int32
		Dim SetOK As Byte

		Try
			SetOK = CByte(0)
			' Each block is &H80 registers long, so this one covers &H300 to &H37F and ends
			' exactly where the sensor 4/5 block at &H380 begins.
			Offs = &H300
			' The mark is copied out even when it is invalid, so the receiver can see that the
			' block is not initialised.
			MBWrRegBuf(Offs + 0) = CnfgSnd23Prm.BlockInitMark
			' The checksum register is always sent as 0, and the real sum goes to ChckSumBuf. With
			' a mark other than &HAAAA, only these two registers are written, ChckSumBuf(7) keeps
			' its old value, and the function returns 0.
			MBWrRegBuf(Offs + 1) = 0
			'
			If CnfgSnd23Prm.BlockInitMark <> &HAAAA Then GoTo L0
			'
			MBWrRegBuf(Offs + 2) = CnfgSnd23Prm.Snd2TypParam
			'
			MBWrRegBuf(Offs + 3) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)
			' Masking with &HFFFF turns a signed limit into its two's-complement register form,
			' e.g. -1 And &HFFFF = 65535 (&HFFFF), and 100 stays 100.
			MBWrRegBuf(Offs + 4) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)
			MBWrRegBuf(Offs + 5) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)
			MBWrRegBuf(Offs + 6) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)
			'--------------------------------------------------------------------
			For Idx = 0 To 31
				' The 32-entry table fills registers +7 to +38, masked to 16 bits like the limits.
				MBWrRegBuf(Offs + 7 + Idx) = CUShort(CnfgSnd23Prm.Snd2Table(Idx) And &HFFFF)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 7
				' Two bytes are packed per register with the odd-indexed byte high and the
				' even-indexed byte low, e.g. bytes &H41 at 0 and &H42 at 1 give &H4241. The
				' register is first set to the high byte and then the low byte is added.
				MBWrRegBuf(Offs + 39 + Idx) = CUInt(CUShort(CnfgSnd23Prm.Snd2NameStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 39 + Idx) += CUInt(CnfgSnd23Prm.Snd2NameStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				' Nine registers (+47 to +55) carry the 18 bytes of this string, so the next
				' string starts at +56.
				MBWrRegBuf(Offs + 47 + Idx) = CUInt(CUShort(CnfgSnd23Prm.Snd2LowAlrmStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 47 + Idx) += CUInt(CnfgSnd23Prm.Snd2LowAlrmStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				' This string ends at +64, so the second sensor's sub-block starts at +65 and
				' repeats the first sensor's layout shifted by 63 registers.
				MBWrRegBuf(Offs + 56 + Idx) = CUInt(CUShort(CnfgSnd23Prm.Snd2HighAlrmStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 56 + Idx) += CUInt(CnfgSnd23Prm.Snd2HighAlrmStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			MBWrRegBuf(Offs + 65) = CnfgSnd23Prm.Snd3TypParam
			'--------------------------------------------------------------------
			MBWrRegBuf(Offs + 66) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)
			MBWrRegBuf(Offs + 67) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)
			MBWrRegBuf(Offs + 68) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)
			MBWrRegBuf(Offs + 69) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)
			'--------------------------------------------------------------------
			For Idx = 0 To 31
				' The second sensor's table occupies +70 to +101, its name +102 to +109 and its
				' two strings +110 to +118 and +119 to +127, which is the last register of the
				' block.
				MBWrRegBuf(Offs + 70 + Idx) = CUShort(CnfgSnd23Prm.Snd3Table(Idx) And &HFFFF)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 7
				MBWrRegBuf(Offs + 102 + Idx) = CUInt(CUShort(CnfgSnd23Prm.Snd3NameStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 102 + Idx) += CUInt(CnfgSnd23Prm.Snd3NameStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				MBWrRegBuf(Offs + 110 + Idx) = CUInt(CUShort(CnfgSnd23Prm.Snd3LowAlrmStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 110 + Idx) += CUInt(CnfgSnd23Prm.Snd3LowAlrmStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				MBWrRegBuf(Offs + 119 + Idx) = CUInt(CUShort(CnfgSnd23Prm.Snd3HighAlrmStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 119 + Idx) += CUInt(CnfgSnd23Prm.Snd3HighAlrmStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			ChkSum = CUInt(0)
			' The sum covers registers +2 to +127 (126 registers) and leaves out the mark and the
			' checksum slot. It adds the low and high byte of each register separately, e.g.
			' &H4241 contributes &H41 + &H42 = &H83.
			For Idx = 2 To (&H80 - 1)
				ChkSum += (MBWrRegBuf(Offs + Idx) And &HFF) + (MBWrRegBuf(Offs + Idx) >> 8)
			Next Idx
			' Slot 7 of ChckSumBuf holds this block's sum; the sensor 4/5 and 6/7 blocks use slots
			' 8 and 9.
			ChckSumBuf(7) = ChkSum
			'--------------------------------------------------------------------
			SetOK = CByte(1)
			'
L0:		Return SetOK
			'
		Catch ex As Exception
			If 0 Then MsgBox("InitGetCnfgSnd23Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			' If any conversion or index throws, the function returns 0, and MBWrRegBuf may
			' already hold part of the new block.
			Return CByte(0)
		End Try
	End Function
	'----------------------------------------------------------
	Private Function InitSetCnfgSnd45Prm() As Byte
		Dim Idx, Offs As Int32
		Dim SetOK As Byte

		Try
			SetOK = CByte(0)
			' This reads the same &H380 block layout that InitGetCnfgSnd45Prm writes, so a
			' structure written and read back keeps its field positions.
			Offs = &H380
			CnfgSnd45Prm.BlockInitMark = MBRdRegBuf(Offs + 0)
			' The stored checksum is only copied into the structure; nothing in this function
			' compares it with the data.
			CnfgSnd45Prm.BlockChckSum = MBRdRegBuf(Offs + 1)
			'
			If CnfgSnd45Prm.BlockInitMark <> &HAAAA Then GoTo L0
			'
			CnfgSnd45Prm.Snd4TypParam = MBRdRegBuf(Offs + 2)
			'
			CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBRdRegBuf(Offs + 3) Xor &H8000) - &H8000)
			' Sign-extends a 16-bit register into a Short by flipping the top bit and subtracting
			' it again, e.g. &HFFFF Xor &H8000 = &H7FFF, and &H7FFF - &H8000 = -1, while 5 gives
			' &H8005 - &H8000 = 5.
			CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBRdRegBuf(Offs + 4) Xor &H8000) - &H8000)
			CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBRdRegBuf(Offs + 5) Xor &H8000) - &H8000)
			CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBRdRegBuf(Offs + 6) Xor &H8000) - &H8000)
			'--------------------------------------------------------------------
			For Idx = 0 To 31
				' Each of the 32 table registers from +7 gets the same sign extension as the
				' limits.
				CnfgSnd45Prm.Snd4Table(Idx) = CShort((MBRdRegBuf(Offs + 7 + Idx) Xor &H8000) - &H8000)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 7
				' Unpacks in the reverse order of the InitGet packing: the low byte goes to the
				' even index and the high byte to the odd index, so &H4241 gives &H41 then &H42.
				CnfgSnd45Prm.Snd4NameStr(2 * Idx) = CByte(MBRdRegBuf(Offs + 39 + Idx) And &HFF)
				CnfgSnd45Prm.Snd4NameStr((2 * Idx) + 1) = CByte((MBRdRegBuf(Offs + 39 + Idx) >> 8) And &HFF)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				' Nine registers yield 18 bytes, so the string array needs indices 0 to 17.
				CnfgSnd45Prm.Snd4LowAlrmStr(2 * Idx) = CByte(MBRdRegBuf(Offs + 47 + Idx) And &HFF)
				CnfgSnd45Prm.Snd4LowAlrmStr((2 * Idx) + 1) = CByte((MBRdRegBuf(Offs + 47 + Idx) >> 8) And &HFF)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				CnfgSnd45Prm.Snd4HighAlrmStr(2 * Idx) = CByte(MBRdRegBuf(Offs + 56 + Idx) And &HFF)
				CnfgSnd45Prm.Snd4HighAlrmStr((2 * Idx) + 1) = CByte((MBRdRegBuf(Offs + 56 + Idx) >> 8) And &HFF)
			Next Idx
			'--------------------------------------------------------------------
			CnfgSnd45Prm.Snd5TypParam = MBRdRegBuf(Offs + 65)
			'--------------------------------------------------------------------
			CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBRdRegBuf(Offs + 66) Xor &H8000) - &H8000)
			CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBRdRegBuf(Offs + 67) Xor &H8000) - &H8000)
			CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBRdRegBuf(Offs + 68) Xor &H8000) - &H8000)
			CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBRdRegBuf(Offs + 69) Xor &H8000) - &H8000)
			'--------------------------------------------------------------------
			For Idx = 0 To 31
				CnfgSnd45Prm.Snd5Table(Idx) = CShort((MBRdRegBuf(Offs + 70 + Idx) Xor &H8000) - &H8000)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 7
				CnfgSnd45Prm.Snd5NameStr(2 * Idx) = CByte(MBRdRegBuf(Offs + 102 + Idx) And &HFF)
				CnfgSnd45Prm.Snd5NameStr((2 * Idx) + 1) = CByte((MBRdRegBuf(Offs + 102 + Idx) >> 8) And &HFF)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				CnfgSnd45Prm.Snd5LowAlrmStr(2 * Idx) = CByte(MBRdRegBuf(Offs + 110 + Idx) And &HFF)
				CnfgSnd45Prm.Snd5LowAlrmStr((2 * Idx) + 1) = CByte((MBRdRegBuf(Offs + 110 + Idx) >> 8) And &HFF)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				CnfgSnd45Prm.Snd5HighAlrmStr(2 * Idx) = CByte(MBRdRegBuf(Offs + 119 + Idx) And &HFF)
				CnfgSnd45Prm.Snd5HighAlrmStr((2 * Idx) + 1) = CByte((MBRdRegBuf(Offs + 119 + Idx) >> 8) And &HFF)
			Next Idx
			'--------------------------------------------------------------------
			SetOK = CByte(1)
			'
L0:		Return SetOK
			'
		Catch ex As Exception
			If 0 Then MsgBox("InitSetCnfgSnd45Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			' An exception leaves CnfgSnd45Prm partly updated with the fields converted before the
			' failure, and the function returns 0.
			Return CByte(0)
		End Try
	End Function
	'----------------------------------------------------------
	Private Function InitGetCnfgSnd45Prm() As Byte
		Dim ChkSum As UInt16
		Dim Idx, Offs As Int32
		Dim SetOK As Byte

		Try
			SetOK = CByte(0)
			' Uses the same &H380 block that InitSetCnfgSnd45Prm reads, with identical register
			' positions for every field.
			Offs = &H380
			MBWrRegBuf(Offs + 0) = CnfgSnd45Prm.BlockInitMark
			' As in the other InitGet functions, the checksum register is sent as 0, and an
			' invalid mark stops the conversion after these two writes.
			MBWrRegBuf(Offs + 1) = 0
			'
			If CnfgSnd45Prm.BlockInitMark <> &HAAAA Then GoTo L0
			'
			MBWrRegBuf(Offs + 2) = CnfgSnd45Prm.Snd4TypParam
			'
			MBWrRegBuf(Offs + 3) = CUShort(CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)
			MBWrRegBuf(Offs + 4) = CUShort(CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)
			MBWrRegBuf(Offs + 5) = CUShort(CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)
			MBWrRegBuf(Offs + 6) = CUShort(CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)
			'--------------------------------------------------------------------
			For Idx = 0 To 31
				' The sensor 4 table goes to registers +7 to +38, masked to 16 bits so that
				' negative entries become values from &H8000 to &HFFFF.
				MBWrRegBuf(Offs + 7 + Idx) = CUShort(CnfgSnd45Prm.Snd4Table(Idx) And &HFFFF)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 7
				' Same packing as the other name fields: the odd byte goes in the high half and
				' the even byte in the low half.
				MBWrRegBuf(Offs + 39 + Idx) = CUInt(CUShort(CnfgSnd45Prm.Snd4NameStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 39 + Idx) += CUInt(CnfgSnd45Prm.Snd4NameStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				MBWrRegBuf(Offs + 47 + Idx) = CUInt(CUShort(CnfgSnd45Prm.Snd4LowAlrmStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 47 + Idx) += CUInt(CnfgSnd45Prm.Snd4LowAlrmStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				MBWrRegBuf(Offs + 56 + Idx) = CUInt(CUShort(CnfgSnd45Prm.Snd4HighAlrmStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 56 + Idx) += CUInt(CnfgSnd45Prm.Snd4HighAlrmStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			MBWrRegBuf(Offs + 65) = CnfgSnd45Prm.Snd5TypParam
			'--------------------------------------------------------------------
			MBWrRegBuf(Offs + 66) = CUShort(CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)
			MBWrRegBuf(Offs + 67) = CUShort(CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)
			MBWrRegBuf(Offs + 68) = CUShort(CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)
			MBWrRegBuf(Offs + 69) = CUShort(CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)
			'--------------------------------------------------------------------
			For Idx = 0 To 31
				MBWrRegBuf(Offs + 70 + Idx) = CUShort(CnfgSnd45Prm.Snd5Table(Idx) And &HFFFF)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 7
				MBWrRegBuf(Offs + 102 + Idx) = CUInt(CUShort(CnfgSnd45Prm.Snd5NameStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 102 + Idx) += CUInt(CnfgSnd45Prm.Snd5NameStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				MBWrRegBuf(Offs + 110 + Idx) = CUInt(CUShort(CnfgSnd45Prm.Snd5LowAlrmStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 110 + Idx) += CUInt(CnfgSnd45Prm.Snd5LowAlrmStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				MBWrRegBuf(Offs + 119 + Idx) = CUInt(CUShort(CnfgSnd45Prm.Snd5HighAlrmStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 119 + Idx) += CUInt(CnfgSnd45Prm.Snd5HighAlrmStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			ChkSum = CUInt(0)
			For Idx = 2 To (&H80 - 1)
				' The byte-wise sum over registers +2 to +127 stays within UInt16, as worked out
				' for the sensor 2/3 block.
				ChkSum += (MBWrRegBuf(Offs + Idx) And &HFF) + (MBWrRegBuf(Offs + Idx) >> 8)
			Next Idx
			' Slot 8 belongs to the sensor 4/5 block.
			ChckSumBuf(8) = ChkSum
			'--------------------------------------------------------------------
			SetOK = CByte(1)
			'
L0:		Return SetOK
			'
		Catch ex As Exception
			If 0 Then MsgBox("InitGetCnfgSnd45Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			' On an exception, ChckSumBuf(8) is not updated, and MBWrRegBuf may hold a partly
			' written block.
			Return CByte(0)
		End Try
	End Function
	'----------------------------------------------------------
	Private Function InitSetCnfgSnd67Prm() As Byte
		Dim Idx, Offs As Int32
		Dim SetOK As Byte

		Try
			SetOK = CByte(0)
			' The last block, &H400 to &H47F, follows the sensor 4/5 block that ends at &H3FF.
			Offs = &H400
			CnfgSnd67Prm.BlockInitMark = MBRdRegBuf(Offs + 0)
			' The mark decides whether the rest is read; the checksum is stored without being
			' checked.
			CnfgSnd67Prm.BlockChckSum = MBRdRegBuf(Offs + 1)
			'
			If CnfgSnd67Prm.BlockInitMark <> &HAAAA Then GoTo L0
			'
			CnfgSnd67Prm.Snd6TypParam = MBRdRegBuf(Offs + 2)
			'
			CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBRdRegBuf(Offs + 3) Xor &H8000) - &H8000)
			CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBRdRegBuf(Offs + 4) Xor &H8000) - &H8000)
			CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBRdRegBuf(Offs + 5) Xor &H8000) - &H8000)
			CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBRdRegBuf(Offs + 6) Xor &H8000) - &H8000)
			'--------------------------------------------------------------------
			For Idx = 0 To 31
				' The 32 table registers are sign-extended the same way as the limits, so &H8000
				' becomes -32768.
				CnfgSnd67Prm.Snd6Table(Idx) = CShort((MBRdRegBuf(Offs + 7 + Idx) Xor &H8000) - &H8000)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 7
				' The name bytes are unpacked low byte first, matching the order used when
				' writing.
				CnfgSnd67Prm.Snd6NameStr(2 * Idx) = CByte(MBRdRegBuf(Offs + 39 + Idx) And &HFF)
				CnfgSnd67Prm.Snd6NameStr((2 * Idx) + 1) = CByte((MBRdRegBuf(Offs + 39 + Idx) >> 8) And &HFF)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				CnfgSnd67Prm.Snd6LowAlrmStr(2 * Idx) = CByte(MBRdRegBuf(Offs + 47 + Idx) And &HFF)
				CnfgSnd67Prm.Snd6LowAlrmStr((2 * Idx) + 1) = CByte((MBRdRegBuf(Offs + 47 + Idx) >> 8) And &HFF)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				CnfgSnd67Prm.Snd6HighAlrmStr(2 * Idx) = CByte(MBRdRegBuf(Offs + 56 + Idx) And &HFF)
				CnfgSnd67Prm.Snd6HighAlrmStr((2 * Idx) + 1) = CByte((MBRdRegBuf(Offs + 56 + Idx) >> 8) And &HFF)
			Next Idx
			'--------------------------------------------------------------------
			CnfgSnd67Prm.Snd7TypParam = MBRdRegBuf(Offs + 65)
			'--------------------------------------------------------------------
			CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBRdRegBuf(Offs + 66) Xor &H8000) - &H8000)
			CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBRdRegBuf(Offs + 67) Xor &H8000) - &H8000)
			CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBRdRegBuf(Offs + 68) Xor &H8000) - &H8000)
			CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBRdRegBuf(Offs + 69) Xor &H8000) - &H8000)
			'--------------------------------------------------------------------
			For Idx = 0 To 31
				CnfgSnd67Prm.Snd7Table(Idx) = CShort((MBRdRegBuf(Offs + 70 + Idx) Xor &H8000) - &H8000)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 7
				CnfgSnd67Prm.Snd7NameStr(2 * Idx) = CByte(MBRdRegBuf(Offs + 102 + Idx) And &HFF)
				CnfgSnd67Prm.Snd7NameStr((2 * Idx) + 1) = CByte((MBRdRegBuf(Offs + 102 + Idx) >> 8) And &HFF)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				CnfgSnd67Prm.Snd7LowAlrmStr(2 * Idx) = CByte(MBRdRegBuf(Offs + 110 + Idx) And &HFF)
				CnfgSnd67Prm.Snd7LowAlrmStr((2 * Idx) + 1) = CByte((MBRdRegBuf(Offs + 110 + Idx) >> 8) And &HFF)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				CnfgSnd67Prm.Snd7HighAlrmStr(2 * Idx) = CByte(MBRdRegBuf(Offs + 119 + Idx) And &HFF)
				CnfgSnd67Prm.Snd7HighAlrmStr((2 * Idx) + 1) = CByte((MBRdRegBuf(Offs + 119 + Idx) >> 8) And &HFF)
			Next Idx
			'--------------------------------------------------------------------
			SetOK = CByte(1)
			'
L0:		Return SetOK
			'
		Catch ex As Exception
			If 0 Then MsgBox("InitSetCnfgSnd67Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			' Returns 0 on any exception, and CnfgSnd67Prm may then be partly overwritten.
			Return CByte(0)
		End Try
	End Function
	'----------------------------------------------------------
	Private Function InitGetCnfgSnd67Prm() As Byte
		Dim ChkSum As UInt16
		Dim Idx, Offs As Int32
		Dim SetOK As Byte

		Try
			SetOK = CByte(0)
			' Writes the block that InitSetCnfgSnd67Prm reads, so a read followed by this write
			' reproduces the same data registers.
			Offs = &H400
			MBWrRegBuf(Offs + 0) = CnfgSnd67Prm.BlockInitMark
			MBWrRegBuf(Offs + 1) = 0
			'
			If CnfgSnd67Prm.BlockInitMark <> &HAAAA Then GoTo L0
			'
			MBWrRegBuf(Offs + 2) = CnfgSnd67Prm.Snd6TypParam
			'
			MBWrRegBuf(Offs + 3) = CUShort(CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)
			MBWrRegBuf(Offs + 4) = CUShort(CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)
			MBWrRegBuf(Offs + 5) = CUShort(CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)
			MBWrRegBuf(Offs + 6) = CUShort(CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)
			'--------------------------------------------------------------------
			For Idx = 0 To 31
				' Sensor 6 table entries go to registers +7 to +38.
				MBWrRegBuf(Offs + 7 + Idx) = CUShort(CnfgSnd67Prm.Snd6Table(Idx) And &HFFFF)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 7
				MBWrRegBuf(Offs + 39 + Idx) = CUInt(CUShort(CnfgSnd67Prm.Snd6NameStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 39 + Idx) += CUInt(CnfgSnd67Prm.Snd6NameStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				MBWrRegBuf(Offs + 47 + Idx) = CUInt(CUShort(CnfgSnd67Prm.Snd6LowAlrmStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 47 + Idx) += CUInt(CnfgSnd67Prm.Snd6LowAlrmStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				MBWrRegBuf(Offs + 56 + Idx) = CUInt(CUShort(CnfgSnd67Prm.Snd6HighAlrmStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 56 + Idx) += CUInt(CnfgSnd67Prm.Snd6HighAlrmStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			MBWrRegBuf(Offs + 65) = CnfgSnd67Prm.Snd7TypParam
			'--------------------------------------------------------------------
			MBWrRegBuf(Offs + 66) = CUShort(CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)
			MBWrRegBuf(Offs + 67) = CUShort(CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)
			MBWrRegBuf(Offs + 68) = CUShort(CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)
			MBWrRegBuf(Offs + 69) = CUShort(CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)
			'--------------------------------------------------------------------
			For Idx = 0 To 31
				MBWrRegBuf(Offs + 70 + Idx) = CUShort(CnfgSnd67Prm.Snd7Table(Idx) And &HFFFF)
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 7
				' The name is packed as high byte = odd index and low byte = even index, as in the
				' other name fields.
				MBWrRegBuf(Offs + 102 + Idx) = CUInt(CUShort(CnfgSnd67Prm.Snd7NameStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 102 + Idx) += CUInt(CnfgSnd67Prm.Snd7NameStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				MBWrRegBuf(Offs + 110 + Idx) = CUInt(CUShort(CnfgSnd67Prm.Snd7LowAlrmStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 110 + Idx) += CUInt(CnfgSnd67Prm.Snd7LowAlrmStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			For Idx = 0 To 8
				MBWrRegBuf(Offs + 119 + Idx) = CUInt(CUShort(CnfgSnd67Prm.Snd7HighAlrmStr((2 * Idx) + 1)) << 8) And &HFF00
				MBWrRegBuf(Offs + 119 + Idx) += CUInt(CnfgSnd67Prm.Snd7HighAlrmStr(2 * Idx))
			Next Idx
			'--------------------------------------------------------------------
			ChkSum = CUInt(0)
			For Idx = 2 To (&H80 - 1)
				' Adds both bytes of registers +2 to +127; the mark and the zeroed checksum slot
				' are not included.
				ChkSum += (MBWrRegBuf(Offs + Idx) And &HFF) + (MBWrRegBuf(Offs + Idx) >> 8)
			Next Idx
			' Slot 9 of ChckSumBuf belongs to the sensor 6/7 block and is written only when the
			' mark is valid and no exception occurs.
			ChckSumBuf(9) = ChkSum
			'--------------------------------------------------------------------
			SetOK = CByte(1)
			'
L0:		Return SetOK
			'
		Catch ex As Exception
			If 0 Then MsgBox("InitGetCnfgSnd67Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			' Any exception gives 0, so callers cannot tell it apart from an invalid init mark.
			Return CByte(0)
		End Try
	End Function
#End Region

End Class
End Namespace
