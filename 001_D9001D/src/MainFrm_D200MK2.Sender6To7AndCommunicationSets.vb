' Converts three 128-register configuration blocks between the flat register buffers
' MBRdRegBuf/MBWrRegBuf and the form's structured fields, with block 1024 for sensors 6 and 7,
' block 1152 for communication settings and block 1280 for the Syn parameters. Each InitSet…
' method unpacks registers from MBRdRegBuf into a structure, and each InitGet… method packs a
' structure back into MBWrRegBuf at the same offsets, so a read followed by a write round-trips
' the block. Every block starts with a marker word that must equal &HAAAA and a checksum word, and
' the methods return 1 on success and 0 when the marker is absent or an exception occurs. Text and
' address fields travel two bytes per register, with the even-indexed byte in the low half. The
' packing methods also compute a byte-sum checksum and store it in ChckSumBuf.
Imports System.IO.Ports 
Imports System.Windows.Forms

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sensor 6/7 block, filled by InitSetCnfgSnd67Prm from registers 1024–1151 and written back by
    ''' InitGetCnfgSnd67Prm.
    ''' </summary>
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr   
    ''' <summary>
    ''' Communication block, mirroring registers 1152–1279 through InitSetCnfgCommPrm and
    ''' InitGetCnfgCommPrm.
    ''' </summary>
    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr
    ''' <summary>
    ''' Syn block, filled from registers 1280–1407 by InitSetCnfgSynPrm.
    ''' </summary>
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr


    ''' <summary>
    ''' Returns 1 after loading all 128 offsets of the sensor block and 0 otherwise; on a 0 return
    ''' the fields loaded before the failure keep their new values and the rest keep their old ones.
    ''' </summary>
    Private Function InitSetCnfgSnd67Prm() As Byte
        Try
            Dim iRdx, qud As Int32, iRet As Byte = 0

            qud = 1024
            ' The marker and checksum are copied before the marker test, so these two fields
            ' change even when the method returns 0.
            CnfgSnd67Prm.BlockInitMark = MBRdRegBuf(qud + 0)
            CnfgSnd67Prm.BlockChckSum = MBRdRegBuf(qud + 1)
            ' Any marker other than &HAAAA leaves every sensor field from offset 2 onward
            ' untouched.
            If CnfgSnd67Prm.BlockInitMark <> &HAAAA Then Return iRet

            CnfgSnd67Prm.Snd6TypParam = MBRdRegBuf(qud + 2)
            ' GetBytes/ToInt16 reinterprets the low two bytes of the register as a signed value
            ' rather than converting it, e.g. register value 65535 becomes -1 and 32768 becomes
            ' -32768.
            CnfgSnd67Prm.Snd6LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(qud + 3)), 0)
            CnfgSnd67Prm.Snd6LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(qud + 4)), 0)
            CnfgSnd67Prm.Snd6HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(qud + 5)), 0)
            CnfgSnd67Prm.Snd6HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(qud + 6)), 0)

            ' The 32-entry table occupies offsets 7–38, each entry reinterpreted as signed like
            ' the limits.
            For iRdx = 0 To 31
                CnfgSnd67Prm.Snd6Table(iRdx) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(qud + 7 + iRdx)), 0)
            Next iRdx

            For iRdx = 0 To 7
                ' Each register yields two bytes, low byte first: register 0x4241 gives byte 0x41
                ' at index 2*iRdx and 0x42 at 2*iRdx+1, so 8 registers (offsets 39–46) fill 16
                ' name bytes.
                CnfgSnd67Prm.Snd6NameStr(2 * iRdx) = CType(MBRdRegBuf(qud + 39 + iRdx) And 255, Byte)
                CnfgSnd67Prm.Snd6NameStr(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 39 + iRdx) >> 8) And 255, Byte)
            Next iRdx

            ' Alarm texts take 9 registers each, giving 18 bytes: low-alarm text at 47–55 and
            ' high-alarm text at 56–64.
            For iRdx = 0 To 8
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * iRdx) = CType(MBRdRegBuf(qud + 47 + iRdx) And 255, Byte)
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 47 + iRdx) >> 8) And 255, Byte)
            Next iRdx

            For iRdx = 0 To 8
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * iRdx) = CType(MBRdRegBuf(qud + 56 + iRdx) And 255, Byte)
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 56 + iRdx) >> 8) And 255, Byte)
            Next iRdx


            ' Sensor 7 repeats sensor 6's layout shifted by 63 registers: type 65, limits 66–69,
            ' table 70–101, name 102–109, alarm texts 110–118 and 119–127, ending exactly at the
            ' block's last offset.
            CnfgSnd67Prm.Snd7TypParam = MBRdRegBuf(qud + 65)
            CnfgSnd67Prm.Snd7LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(qud + 66)), 0)
            CnfgSnd67Prm.Snd7LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(qud + 67)), 0)
            CnfgSnd67Prm.Snd7HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(qud + 68)), 0)
            CnfgSnd67Prm.Snd7HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(qud + 69)), 0)

            For iRdx = 0 To 31
                CnfgSnd67Prm.Snd7Table(iRdx) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(qud + 70 + iRdx)), 0)
            Next iRdx
            For iRdx = 0 To 7
                CnfgSnd67Prm.Snd7NameStr(2 * iRdx) = CType(MBRdRegBuf(qud + 102 + iRdx) And 255, Byte)
                CnfgSnd67Prm.Snd7NameStr(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 102 + iRdx) >> 8) And 255, Byte)
            Next iRdx

            For iRdx = 0 To 8
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * iRdx) = CType(MBRdRegBuf(qud + 110 + iRdx) And 255, Byte)
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 110 + iRdx) >> 8) And 255, Byte)
            Next iRdx
            For iRdx = 0 To 8
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * iRdx) = CType(MBRdRegBuf(qud + 119 + iRdx) And 255, Byte)
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 119 + iRdx) >> 8) And 255, Byte)
            Next iRdx

            iRet = 1
            Return iRet

        Catch ex As Exception
            ' Any exception, such as an array in the structure shorter than the loop expects, is
            ' shown only in DebugMode and reported as 0.
            If DebugMode Then MsgBox("InitSetCnfgSnd67Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgSnd67Prm into MBWrRegBuf at the offsets InitSetCnfgSnd67Prm reads, then records
    ''' the block's byte-sum in ChckSumBuf(9); it returns 1 on success.
    ''' </summary>
    Private Function InitGetCnfgSnd67Prm() As Byte
        Try
            Dim iRdx, qud As Int32, CkSum As UInt16

            Dim iRet As Byte = 0

            qud = 1024

            ' The marker is written even when it is invalid, so the output block carries whatever
            ' marker the structure holds.
            MBWrRegBuf(qud + 0) = CnfgSnd67Prm.BlockInitMark

            ' The checksum register in the output block is set to 0; the computed sum goes to
            ' ChckSumBuf(9) instead of this slot.
            MBWrRegBuf(qud + 1) = 0
            ' With a marker other than &HAAAA, only offsets 0 and 1 are written and the rest of
            ' the output block keeps its previous contents.
            If CnfgSnd67Prm.BlockInitMark <> &HAAAA Then Return iRet  

            MBWrRegBuf(qud + 2) = CnfgSnd67Prm.Snd6TypParam
            ' Reverse of the signed read: -1 becomes 65535, so writing back a value read earlier
            ' restores the original register bits.
            MBWrRegBuf(qud + 3) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd6LowAlrmLim), 0)
            MBWrRegBuf(qud + 4) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd6LowWarnLim), 0)
            MBWrRegBuf(qud + 5) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd6HighAlrmLim), 0)
            MBWrRegBuf(qud + 6) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd6HighWarnLim), 0)

            For iRdx = 0 To 31
                MBWrRegBuf(qud + 7 + iRdx) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd6Table(iRdx)), 0)
            Next iRdx

            For iRdx = 0 To 7
                ' The odd-indexed byte is shifted into the high half, and the mask 65280 (0xFF00)
                ' keeps only those eight bits.
                MBWrRegBuf(qud + 39 + iRdx) = CType((CType(CnfgSnd67Prm.Snd6NameStr(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                ' Adding the even-indexed byte fills the empty low half, which is equivalent to
                ' OR: bytes 0x41 and 0x42 give 0x4241, the exact inverse of the unpacking in
                ' InitSetCnfgSnd67Prm.
                MBWrRegBuf(qud + 39 + iRdx) += CnfgSnd67Prm.Snd6NameStr(2 * iRdx)
            Next iRdx

            For iRdx = 0 To 8
                MBWrRegBuf(qud + 47 + iRdx) = CType((CType(CnfgSnd67Prm.Snd6LowAlrmStr(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 47 + iRdx) += CnfgSnd67Prm.Snd6LowAlrmStr(2 * iRdx)
            Next iRdx

            For iRdx = 0 To 8
                MBWrRegBuf(qud + 56 + iRdx) = CType((CType(CnfgSnd67Prm.Snd6HighAlrmStr(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 56 + iRdx) += CnfgSnd67Prm.Snd6HighAlrmStr(2 * iRdx)
            Next iRdx

            MBWrRegBuf(qud + 65) = CnfgSnd67Prm.Snd7TypParam
            MBWrRegBuf(qud + 66) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd7LowAlrmLim), 0)
            MBWrRegBuf(qud + 67) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd7LowWarnLim), 0)
            MBWrRegBuf(qud + 68) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd7HighAlrmLim), 0)
            MBWrRegBuf(qud + 69) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd7HighWarnLim), 0)

            For iRdx = 0 To 31
                MBWrRegBuf(qud + 70 + iRdx) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd7Table(iRdx)), 0)
            Next iRdx

            For iRdx = 0 To 7
                MBWrRegBuf(qud + 102 + iRdx) = CType((CType(CnfgSnd67Prm.Snd7NameStr(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 102 + iRdx) += CnfgSnd67Prm.Snd7NameStr(2 * iRdx)
            Next iRdx
            For iRdx = 0 To 8
                MBWrRegBuf(qud + 110 + iRdx) = CType((CType(CnfgSnd67Prm.Snd7LowAlrmStr(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 110 + iRdx) += CnfgSnd67Prm.Snd7LowAlrmStr(2 * iRdx)
            Next iRdx
            For iRdx = 0 To 8
                MBWrRegBuf(qud + 119 + iRdx) = CType((CType(CnfgSnd67Prm.Snd7HighAlrmStr(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 119 + iRdx) += CnfgSnd67Prm.Snd7HighAlrmStr(2 * iRdx)
            Next iRdx

            CkSum = 0
            ' The sum covers offsets 2–127 and leaves out the marker and checksum words; the
            ' largest possible value, 126 registers × 510, is 64260, so the UInt16 cannot
            ' overflow.
            For iRdx = 2 To 127
                ' Each register contributes its low and high byte separately, e.g. 0x4241 adds
                ' 0x41 + 0x42 = 131.
                CkSum += (MBWrRegBuf(qud + iRdx) And 255) + (MBWrRegBuf(qud + iRdx) >> 8)
            Next iRdx
            ' Slot 9 belongs to this block, and InitGetCnfgCommPrm uses slot 10.
            ChckSumBuf(9) = CkSum 

            iRet = 1 
            Return iRet

        Catch ex As Exception
            If DebugMode Then MsgBox("InitGetCnfgSnd67Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Loads the communication block at 1152 into CnfgCommPrm and returns 1 on success and 0 for a
    ''' missing marker or an exception; it uses the same marker and partial-update behaviour as
    ''' InitSetCnfgSnd67Prm.
    ''' </summary>
    Private Function InitSetCnfgCommPrm() As Byte
        Try
            Dim iRdx, qud As Int32, iRet As Byte = 0

            ' 1152 = 1024 + 128, so this block directly follows the sensor block.
            qud = 1152 
            CnfgCommPrm.BlockInitMark = MBRdRegBuf(qud + 0)
            CnfgCommPrm.BlockChckSum = MBRdRegBuf(qud + 1)
            If CnfgCommPrm.BlockInitMark <> &HAAAA Then Return iRet 


            ' Three 22-byte fields share one loop of 11 registers: site ID at 2–12, serial number
            ' at 13–23 and ping address at 24–34.
            For iRdx = 0 To 10
                CnfgCommPrm.EngineSiteID(2 * iRdx) = CType(MBRdRegBuf(qud + 2 + iRdx) And 255, Byte)
                CnfgCommPrm.EngineSiteID(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 2 + iRdx) >> 8) And 255, Byte)
                CnfgCommPrm.EngineSerialNo(2 * iRdx) = CType(MBRdRegBuf(qud + 13 + iRdx) And 255, Byte)
                CnfgCommPrm.EngineSerialNo(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 13 + iRdx) >> 8) And 255, Byte)
                CnfgCommPrm.PingAddress(2 * iRdx) = CType(MBRdRegBuf(qud + 24 + iRdx) And 255, Byte)
                CnfgCommPrm.PingAddress(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 24 + iRdx) >> 8) And 255, Byte)
            Next iRdx 

            ' Eight 16-byte fields share one loop of 8 registers: phone numbers at 35, 43, 51 and
            ' 59, then APN user name, password, APN name and SMS centre number at 83, 91, 99 and
            ' 107.
            For iRdx = 0 To 7
                CnfgCommPrm.PhoneNumber1(2 * iRdx) = CType(MBRdRegBuf(qud + 35 + iRdx) And 255, Byte)
                CnfgCommPrm.PhoneNumber1(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 35 + iRdx) >> 8) And 255, Byte)
                CnfgCommPrm.PhoneNumber2(2 * iRdx) = CType(MBRdRegBuf(qud + 43 + iRdx) And 255, Byte)
                CnfgCommPrm.PhoneNumber2(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 43 + iRdx) >> 8) And 255, Byte)
                CnfgCommPrm.PhoneNumber3(2 * iRdx) = CType(MBRdRegBuf(qud + 51 + iRdx) And 255, Byte)
                CnfgCommPrm.PhoneNumber3(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 51 + iRdx) >> 8) And 255, Byte)
                CnfgCommPrm.PhoneNumber4(2 * iRdx) = CType(MBRdRegBuf(qud + 59 + iRdx) And 255, Byte)
                CnfgCommPrm.PhoneNumber4(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 59 + iRdx) >> 8) And 255, Byte)

                CnfgCommPrm.APNUserName(2 * iRdx) = CType(MBRdRegBuf(qud + 83 + iRdx) And 255, Byte)
                CnfgCommPrm.APNUserName(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 83 + iRdx) >> 8) And 255, Byte)
                CnfgCommPrm.APNPassword(2 * iRdx) = CType(MBRdRegBuf(qud + 91 + iRdx) And 255, Byte)
                CnfgCommPrm.APNPassword(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 91 + iRdx) >> 8) And 255, Byte)
                CnfgCommPrm.APNName(2 * iRdx) = CType(MBRdRegBuf(qud + 99 + iRdx) And 255, Byte)
                CnfgCommPrm.APNName(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 99 + iRdx) >> 8) And 255, Byte)
                CnfgCommPrm.SMSServCenterNo(2 * iRdx) = CType(MBRdRegBuf(qud + 107 + iRdx) And 255, Byte)
                CnfgCommPrm.SMSServCenterNo(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 107 + iRdx) >> 8) And 255, Byte)
            Next iRdx

            ' The domain extension takes 10 full registers (67–76) for bytes 0–19.
            For iRdx = 0 To 9
                CnfgCommPrm.DNSDomainNameExtn(2 * iRdx) = CType(MBRdRegBuf(qud + 67 + iRdx) And 255, Byte)
                CnfgCommPrm.DNSDomainNameExtn(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 67 + iRdx) >> 8) And 255, Byte)
            Next iRdx
            ' Byte 20 comes from the low half of register 77, and its high half is dropped;
            ' offsets 78–82 are neither read here nor written in InitGetCnfgCommPrm.
            CnfgCommPrm.DNSDomainNameExtn(20) = CType(MBRdRegBuf(qud + 77) And 255, Byte)

            ' Each address field is 4 bytes from 2 registers, e.g. NetworkIP bytes 0–1 from offset
            ' 115 and bytes 2–3 from 116, with the low byte first in each.
            For iRdx = 0 To 1
                CnfgCommPrm.NetworkIP(2 * iRdx) = CType(MBRdRegBuf(qud + 115 + iRdx) And 255, Byte)
                CnfgCommPrm.NetworkIP(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 115 + iRdx) >> 8) And 255, Byte)
                CnfgCommPrm.GatewayIP(2 * iRdx) = CType(MBRdRegBuf(qud + 117 + iRdx) And 255, Byte)
                CnfgCommPrm.GatewayIP(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 117 + iRdx) >> 8) And 255, Byte)
                CnfgCommPrm.SubnetMask(2 * iRdx) = CType(MBRdRegBuf(qud + 119 + iRdx) And 255, Byte)
                CnfgCommPrm.SubnetMask(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 119 + iRdx) >> 8) And 255, Byte)
                CnfgCommPrm.UserIPNumber1(2 * iRdx) = CType(MBRdRegBuf(qud + 121 + iRdx) And 255, Byte)
                CnfgCommPrm.UserIPNumber1(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 121 + iRdx) >> 8) And 255, Byte)
                CnfgCommPrm.UserIPNumber2(2 * iRdx) = CType(MBRdRegBuf(qud + 123 + iRdx) And 255, Byte)
                CnfgCommPrm.UserIPNumber2(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 123 + iRdx) >> 8) And 255, Byte)
                CnfgCommPrm.UserIPNumber3(2 * iRdx) = CType(MBRdRegBuf(qud + 125 + iRdx) And 255, Byte)
                CnfgCommPrm.UserIPNumber3(2 * iRdx + 1) = CType((MBRdRegBuf(qud + 125 + iRdx) >> 8) And 255, Byte)
            Next iRdx
            ' The last register, 127, is split into two single-byte fields.
            CnfgCommPrm.DummyByte1 = CType(MBRdRegBuf(qud + 127) And 255, Byte)
            CnfgCommPrm.DummyByte2 = CType((MBRdRegBuf(qud + 127) >> 8) And 255, Byte)

            iRet = 1
            Return iRet

        Catch ex As Exception
            If DebugMode Then MsgBox("InitSetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgCommPrm into MBWrRegBuf at the offsets InitSetCnfgCommPrm reads and records the
    ''' byte-sum in ChckSumBuf(10).
    ''' </summary>
    Private Function InitGetCnfgCommPrm() As Byte
        Try
            Dim iRdx, qud As Int32, CkSum As UInt16

            Dim iRet As Byte = 0

            qud = 1152  

            MBWrRegBuf(qud + 0) = CnfgCommPrm.BlockInitMark
            MBWrRegBuf(qud + 1) = 0
            ' As with the sensor block, an invalid marker writes only offsets 0 and 1.
            If CnfgCommPrm.BlockInitMark <> &HAAAA Then Return iRet 

            For iRdx = 0 To 10
                MBWrRegBuf(qud + 2 + iRdx) = CType((CType(CnfgCommPrm.EngineSiteID(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 2 + iRdx) += CnfgCommPrm.EngineSiteID(2 * iRdx)
                MBWrRegBuf(qud + 13 + iRdx) = CType((CType(CnfgCommPrm.EngineSerialNo(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 13 + iRdx) += CnfgCommPrm.EngineSerialNo(2 * iRdx)
                MBWrRegBuf(qud + 24 + iRdx) = CType((CType(CnfgCommPrm.PingAddress(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 24 + iRdx) += CnfgCommPrm.PingAddress(2 * iRdx)
            Next iRdx

            For iRdx = 0 To 7
                MBWrRegBuf(qud + 35 + iRdx) = CType((CType(CnfgCommPrm.PhoneNumber1(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 35 + iRdx) += CnfgCommPrm.PhoneNumber1(2 * iRdx)
                MBWrRegBuf(qud + 43 + iRdx) = CType((CType(CnfgCommPrm.PhoneNumber2(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 43 + iRdx) += CnfgCommPrm.PhoneNumber2(2 * iRdx)
                MBWrRegBuf(qud + 51 + iRdx) = CType((CType(CnfgCommPrm.PhoneNumber3(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 51 + iRdx) += CnfgCommPrm.PhoneNumber3(2 * iRdx)
                MBWrRegBuf(qud + 59 + iRdx) = CType((CType(CnfgCommPrm.PhoneNumber4(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 59 + iRdx) += CnfgCommPrm.PhoneNumber4(2 * iRdx)

                MBWrRegBuf(qud + 83 + iRdx) = CType((CType(CnfgCommPrm.APNUserName(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 83 + iRdx) += CnfgCommPrm.APNUserName(2 * iRdx)
                MBWrRegBuf(qud + 91 + iRdx) = CType((CType(CnfgCommPrm.APNPassword(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 91 + iRdx) += CnfgCommPrm.APNPassword(2 * iRdx)
                MBWrRegBuf(qud + 99 + iRdx) = CType((CType(CnfgCommPrm.APNName(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 99 + iRdx) += CnfgCommPrm.APNName(2 * iRdx)
                MBWrRegBuf(qud + 107 + iRdx) = CType((CType(CnfgCommPrm.SMSServCenterNo(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 107 + iRdx) += CnfgCommPrm.SMSServCenterNo(2 * iRdx)
            Next iRdx


            For iRdx = 0 To 9
                MBWrRegBuf(qud + 67 + iRdx) = CType((CType(CnfgCommPrm.DNSDomainNameExtn(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 67 + iRdx) += CnfgCommPrm.DNSDomainNameExtn(2 * iRdx)
            Next iRdx
            ' Register 77 receives byte 20 with a zero high half, so any high byte that was there
            ' is cleared on write.
            MBWrRegBuf(qud + 77) = CnfgCommPrm.DNSDomainNameExtn(20)


            For iRdx = 0 To 1
                MBWrRegBuf(qud + 115 + iRdx) = CType((CType(CnfgCommPrm.NetworkIP(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 115 + iRdx) += CnfgCommPrm.NetworkIP(2 * iRdx)
                MBWrRegBuf(qud + 117 + iRdx) = CType((CType(CnfgCommPrm.GatewayIP(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 117 + iRdx) += CnfgCommPrm.GatewayIP(2 * iRdx)
                MBWrRegBuf(qud + 119 + iRdx) = CType((CType(CnfgCommPrm.SubnetMask(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 119 + iRdx) += CnfgCommPrm.SubnetMask(2 * iRdx)
                MBWrRegBuf(qud + 121 + iRdx) = CType((CType(CnfgCommPrm.UserIPNumber1(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 121 + iRdx) += CnfgCommPrm.UserIPNumber1(2 * iRdx)
                MBWrRegBuf(qud + 123 + iRdx) = CType((CType(CnfgCommPrm.UserIPNumber2(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 123 + iRdx) += CnfgCommPrm.UserIPNumber2(2 * iRdx)
                MBWrRegBuf(qud + 125 + iRdx) = CType((CType(CnfgCommPrm.UserIPNumber3(2 * iRdx + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(qud + 125 + iRdx) += CnfgCommPrm.UserIPNumber3(2 * iRdx)
            Next iRdx
            ' DummyByte2 goes to the high half and DummyByte1 to the low half, mirroring the split
            ' on read.
            MBWrRegBuf(qud + 127) = CType((CType(CnfgCommPrm.DummyByte2, UInt16) << 8) And 65280, UInt16)
            MBWrRegBuf(qud + 127) += CnfgCommPrm.DummyByte1

            ' The sum runs over offsets 2–127, which includes 78–82 as they currently stand in
            ' MBWrRegBuf, because this method never sets them.
            CkSum = 0
            For iRdx = 2 To 127
                CkSum += (MBWrRegBuf(qud + iRdx) And 255) + (MBWrRegBuf(qud + iRdx) >> 8)
            Next iRdx
            ' Slot 10 holds the communication block's sum, alongside slot 9 for the sensor block.
            ChckSumBuf(10) = CkSum 

            iRet = 1 
            Return iRet

        Catch ex As Exception
            If DebugMode Then MsgBox("InitGetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Loads the Syn block at 1280 (1152 + 128) into CnfgSynPrm, returning 1 on success and 0 for a
    ''' missing marker or an exception.
    ''' </summary>
    Private Function InitSetCnfgSynPrm() As Byte
        Try
            Dim iRdx, qud As Int32, iRet As Byte = 0

            qud = 1280 
            CnfgSynPrm.BlockInitMark = MBRdRegBuf(qud + 0)
            CnfgSynPrm.BlockChckSum = MBRdRegBuf(qud + 1)
            If CnfgSynPrm.BlockInitMark <> &HAAAA Then Return iRet

            For iRdx = 0 To 7
                ' Two registers form one 32-bit value, high word first: registers 0x0001 and
                ' 0x0002 give 65538. The 65536UI literal keeps the arithmetic unsigned, so the
                ' maximum of 65535 × 65536 + 65535 = 4294967295 still fits. The eight pairs occupy
                ' offsets 2–17.
                CnfgSynPrm.DRegParam(iRdx) = CType(MBRdRegBuf(qud + 2 + (iRdx * 2)) * 65536UI + MBRdRegBuf(qud + 3 + (iRdx * 2)), UInt32)
            Next iRdx

            ' 102 single registers fill offsets 18–119 unchanged.
            For iRdx = 0 To 101
                CnfgSynPrm.SRegParam(iRdx) = CType(MBRdRegBuf(qud + 18 + iRdx), UInt16)
            Next iRdx
            For iRdx = 0 To 7
                ' The final 8 registers, 120–127, complete the 128-register block.
                CnfgSynPrm.BitParam(iRdx) = MBRdRegBuf(qud + 120 + iRdx)
            Next iRdx

            iRet = 1
            Return iRet

        Catch ex As Exception
            If DebugMode Then MsgBox("InitSetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function


End Class
End Namespace
