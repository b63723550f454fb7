Imports System.IO.Ports
Imports System.Management


Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form


    Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr  'Модуль опросный и цикловой данных 3-го исполнения контактов На выход 4 и 5
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr  'Модуль опросный и цикловой данных 3-го исполнения контактов На выход 6 и 7


#Region "Модуль опросный и цикловой данных 3-го исполнения контактов На выход 2 и 3. Процедуры заполнения структуры настроек при инициализации"

    ''' <summary>
    ''' Copies CnfgSnd23Prm into write-buffer registers 768..895 and stores the byte sum of offsets
    ''' 2..127 in ChckSumBuf(7). Returns 1 on success, or 0 if the mark is not &amp;HAAAA or any
    ''' step throws.
    ''' </summary>
    Private Function InitGetCnfgSnd23Prm() As Byte
        Dim ByteBuf As Byte
        Dim WordBuf As UInt16
        Dim BaseIndx, Indx As Integer
        Try
            ByteBuf = 0
            ' Blocks lie 128 registers apart (768, 896, 1024), and this one uses offsets 0..127.
            ' MBWrRegBuf must therefore hold at least 896 entries for this function.
            BaseIndx = 768                                                                                                                  'Базовый адрес для первой структуры
            ' The mark and the zeroed checksum slot are written before the mark is checked. Even a
            ' block with a bad mark therefore puts its mark and a 0 into the buffer, while offsets
            ' 2..127 keep whatever they held before.
            MBWrRegBuf(BaseIndx + 0) = CnfgSnd23Prm.BlockInitMark                                                                           'Инициализационная сигнатура 
            MBWrRegBuf(BaseIndx + 1) = 0                                                                                                    'Контрольная сумма структуры 
            ' Only &HAAAA counts as an initialized block. Any other mark returns 0 without filling
            ' the block or touching ChckSumBuf. That is the same value the Catch returns, so the
            ' result alone does not tell an uninitialized block from a failure.
            If CnfgSnd23Prm.BlockInitMark <> &HAAAA Then Return ByteBuf                                                                     'Проверка инициализационной маркерной сигнатуры
            MBWrRegBuf(BaseIndx + 2) = CnfgSnd23Prm.Snd2TypParam                                                                            'Тип неисправности 
            MBWrRegBuf(BaseIndx + 3) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)                                                                          'Аварийный нижний предел
            MBWrRegBuf(BaseIndx + 4) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)                                                                          'Предупредительный нижний предел
            MBWrRegBuf(BaseIndx + 5) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)                                                                         'Аварийный верхний предел
            MBWrRegBuf(BaseIndx + 6) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)                                                                         'Предупредительный верхний предел
            ' Table points 0..31 occupy +7..+38, directly after the five limits at +2..+6, so the
            ' table must have at least 32 elements.
            For Indx = 0 To 31                                                                                                              '32 точки таблицы разряжения/тяги
                MBWrRegBuf(BaseIndx + 7 + Indx) = CUShort(CnfgSnd23Prm.Snd2Table(Indx) And &HFFFF)
            Next
            ' Eight registers, +39..+46, are packed from bytes 0..15. Byte 2*Indx goes to the low
            ' half and byte 2*Indx+1 to the high half.
            For Indx = 0 To 7                                                                                                               '(Круповый) Название неисправности в виде 8-ми строк по 16 (15+0) символов UNICODE                
                ' The high byte is written first, and the next line adds the low byte to the value
                ' already in the register. These two lines must stay in this order; swapped, the
                ' second assignment would overwrite the low byte and leave only the high one.
                ' Example: &H31 at 2*Indx and &H32 at 2*Indx+1 give &H3200 here and &H3231 after
                ' the next line.
                MBWrRegBuf(BaseIndx + 39 + Indx) = (CUShort(CnfgSnd23Prm.Snd2NameStr(2 * Indx + 1)) << 8) And &HFF00US                     'Старший байт входной строки
                ' The addition acts like a bitwise Or only while the element at 2*Indx is within
                ' 0..255, because the line above always leaves the low byte at zero.
                MBWrRegBuf(BaseIndx + 39 + Indx) = MBWrRegBuf(BaseIndx + 39 + Indx) + CnfgSnd23Prm.Snd2NameStr(2 * Indx)                   'Младший байт входной строки
            Next
            ' This loop runs 0 To 8, so it packs nine registers, +47..+55, from bytes 0..17. That
            ' is one register more than the name field above, so Snd2LowAlrmStr needs at least 18
            ' elements.
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название нижней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                MBWrRegBuf(BaseIndx + 47 + Indx) = (CUShort(CnfgSnd23Prm.Snd2LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00US                   'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 47 + Indx) = MBWrRegBuf(BaseIndx + 47 + Indx) + CnfgSnd23Prm.Snd2LowAlrmStr(2 * Indx)                 'Младший байт входной строки
            Next
            ' Nine registers again, +56..+64, from bytes 0..17. They end right before +65, where
            ' the second output of the pair starts.
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название верхней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                MBWrRegBuf(BaseIndx + 56 + Indx) = (CUShort(CnfgSnd23Prm.Snd2HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00US                  'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 56 + Indx) = MBWrRegBuf(BaseIndx + 56 + Indx) + CnfgSnd23Prm.Snd2HighAlrmStr(2 * Indx)                'Младший байт входной строки
            Next
            '-------------------------------------------------------------------------------------------------------------------------------------------------------------------
            MBWrRegBuf(BaseIndx + 65) = CnfgSnd23Prm.Snd3TypParam                                                                            'Тип неисправности 
            ' The second output repeats the first one's layout shifted by 63 registers: +65 type,
            ' +70 table, +102 name, +110 and +119 alarm texts (2 + 63 = 65, 7 + 63 = 70).
            MBWrRegBuf(BaseIndx + 66) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)                                                                          'Аварийный нижний предел
            MBWrRegBuf(BaseIndx + 67) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)                                                                          'Предупредительный нижний предел
            MBWrRegBuf(BaseIndx + 68) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)                                                                         'Аварийный верхний предел
            MBWrRegBuf(BaseIndx + 69) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)                                                                         'Предупредительный верхний предел
            For Indx = 0 To 31                                                                                                               '32 точки таблицы разряжения/тяги
                MBWrRegBuf(BaseIndx + 70 + Indx) = CUShort(CnfgSnd23Prm.Snd3Table(Indx) And &HFFFF)
            Next
            For Indx = 0 To 7                                                                                                                '(Круповый) Название неисправности в виде 8-ми строк по 16 (15+0) символов UNICODE                
                MBWrRegBuf(BaseIndx + 102 + Indx) = (CUShort(CnfgSnd23Prm.Snd3NameStr(2 * Indx + 1)) << 8) And &HFF00US                      'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 102 + Indx) = MBWrRegBuf(BaseIndx + 102 + Indx) + CnfgSnd23Prm.Snd3NameStr(2 * Indx)                  'Младший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название нижней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                MBWrRegBuf(BaseIndx + 110 + Indx) = (CUShort(CnfgSnd23Prm.Snd3LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00US                  'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 110 + Indx) = MBWrRegBuf(BaseIndx + 110 + Indx) + CnfgSnd23Prm.Snd3LowAlrmStr(2 * Indx)                'Младший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название верхней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                MBWrRegBuf(BaseIndx + 119 + Indx) = (CUShort(CnfgSnd23Prm.Snd3HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00US                 'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 119 + Indx) = MBWrRegBuf(BaseIndx + 119 + Indx) + CnfgSnd23Prm.Snd3HighAlrmStr(2 * Indx)               'Младший байт входной строки
            Next
            '==========================================================================================================================================================================
            WordBuf = 0                                                                                                                     'Сброс контрольной суммы
            ' The sum starts at offset 2, leaving out the mark at +0 and the checksum slot at +1.
            ' Offsets 2..127 are exactly the registers filled above, with no gap, so every field
            ' of both outputs is counted.
            For Indx = 2 To 127                                                                                                             'Проход по входному списку конфигурационных параметров настройки             
                ' Each register adds its low byte and its high byte separately, so this is a sum
                ' of bytes, not of words. Example: a register holding &H4241 adds &H41 + &H42 =
                ' 131. Suppose every register holds a 16-bit value. Then the largest total is 126
                ' registers × (255 + 255) = 64260, which stays below the UInt16 limit of 65535, so
                ' the loop cannot overflow WordBuf.
                WordBuf = WordBuf + (MBWrRegBuf(BaseIndx + Indx) And &HFF) + (MBWrRegBuf(BaseIndx + Indx) >> 8)                             'Подсчет контрольной суммы (проход по контролируемому массиву)
            Next
            ' The sum is kept only in ChckSumBuf(7); register +1 of the write buffer keeps the 0
            ' written above. The blocks at 896 and 1024 use slots 8 and 9, which follows BaseIndx
            ' / 128 + 1 (768 / 128 + 1 = 7).
            ChckSumBuf(7) = WordBuf                                                                                                         'Запись контрольной суммы
            ByteBuf = 1                                                                                                                     'Возврат успешного результата выполнения функции

            Return ByteBuf                                                                                                                  'Возврат функции
        Catch ex As Exception
            ' Any exception ends up here, for example an index past the end of MBWrRegBuf, of a
            ' Snd array or of ChckSumBuf. Registers already written stay in the buffer, and
            ' ChckSumBuf(7) keeps its previous value. The message box appears only when
            ' EXCPTN_SHW_MD_FL is set.
            If EXCPTN_SHW_MD_FL Then MsgBox("InitGetCnfgSnd23Prm() : ---> " & (ex.Message), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return 0                                                                                                                        'Возврат функции    
        End Try
    End Function

    ''' <summary>
    ''' Reads registers 896..1023 of MBRdRegBuf into CnfgSnd45Prm, using the same offsets that
    ''' InitGetCnfgSnd45Prm writes. Returns 1 on success, or 0 if the mark is not &amp;HAAAA or an
    ''' exception occurs.
    ''' </summary>
    Private Function InitSetCnfgSnd45Prm() As Byte
        Dim ByteBuf As Byte
        Dim Indx As Int32
        Dim BaseIndx As Int32
        Try
            ByteBuf = 0                                                                                                                     'Сброс результата исполнения функции
            BaseIndx = 896                                                                                                                  'Базовый адрес для первой структуры
            ' The mark and the checksum are stored before the check. With a bad mark, these two
            ' fields change while every other field keeps its earlier value.
            CnfgSnd45Prm.BlockInitMark = MBRdRegBuf(BaseIndx + 0)                                                                           'Инициализационная сигнатура 
            ' The checksum read from the device is only copied into the structure; this function
            ' does not compare it with the block contents.
            CnfgSnd45Prm.BlockChckSum = MBRdRegBuf(BaseIndx + 1)                                                                            'Контрольная сумма структуры            
            If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then Return ByteBuf                                                                   'Проверка инициализационной маркерной сигнатуры
            CnfgSnd45Prm.Snd4TypParam = MBRdRegBuf(BaseIndx + 2)                                                                            'Тип неисправности 
            CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBRdRegBuf(BaseIndx + 3) Xor &H8000) - &H8000)                                                                          'Аварийный нижний предел
            CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBRdRegBuf(BaseIndx + 4) Xor &H8000) - &H8000)                                                                          'Предупредительный нижний предел
            CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBRdRegBuf(BaseIndx + 5) Xor &H8000) - &H8000)                                                                         'Аварийный верхний предел
            CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBRdRegBuf(BaseIndx + 6) Xor &H8000) - &H8000)                                                                         'Предупредительный верхний предел
            For Indx = 0 To 31                                                                                                              '32 точки таблицы разряжения/тяги
                CnfgSnd45Prm.Snd4Table(Indx) = CShort((MBRdRegBuf(BaseIndx + 7 + Indx) Xor &H8000) - &H8000)
            Next
            For Indx = 0 To 7                                                                                                               '(Круповый) Название неисправности в виде 8-ми строк по 16 (15+0) символов UNICODE                
                ' The even index takes the low byte and the odd index takes the high byte, the
                ' reverse of the packing in the Get functions. Example: register &H3231 gives &H31
                ' at 2*Indx and &H32 at 2*Indx+1.
                CnfgSnd45Prm.Snd4NameStr(2 * Indx) = MBRdRegBuf(BaseIndx + 39 + Indx) And &HFF                                              'Младший байт входной строки
                ' The And &HFF keeps the result within 0..255 even if the buffer element is wider
                ' than 16 bits.
                CnfgSnd45Prm.Snd4NameStr(2 * Indx + 1) = (MBRdRegBuf(BaseIndx + 39 + Indx) >> 8) And &HFF                                   'Старший байт входной строки
            Next
            ' Nine registers, +47..+55, fill bytes 0..17, so Snd4LowAlrmStr needs at least 18
            ' elements.
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название нижней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * Indx) = MBRdRegBuf(BaseIndx + 47 + Indx) And &HFF                                           'Младший байт входной строки
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * Indx + 1) = (MBRdRegBuf(BaseIndx + 47 + Indx) >> 8) And &HFF                                'Старший байт входной строки
            Next
            ' Nine registers, +56..+64, fill bytes 0..17 of Snd4HighAlrmStr.
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название верхней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * Indx) = MBRdRegBuf(BaseIndx + 56 + Indx) And &HFF                                          'Младший байт входной строки
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * Indx + 1) = (MBRdRegBuf(BaseIndx + 56 + Indx) >> 8) And &HFF                               'Старший байт входной строки
            Next
            '-------------------------------------------------------------------------------------------------------------------------------------------------------------------
            CnfgSnd45Prm.Snd5TypParam = MBRdRegBuf(BaseIndx + 65)                                                                           'Тип неисправности 
            ' The offsets for output 5 are those of output 4 plus 63, matching the layout in
            ' InitGetCnfgSnd45Prm.
            CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBRdRegBuf(BaseIndx + 66) Xor &H8000) - &H8000)                                                                         'Аварийный нижний предел
            CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBRdRegBuf(BaseIndx + 67) Xor &H8000) - &H8000)                                                                         'Предупредительный нижний предел
            CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBRdRegBuf(BaseIndx + 68) Xor &H8000) - &H8000)                                                                        'Аварийный верхний предел
            CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBRdRegBuf(BaseIndx + 69) Xor &H8000) - &H8000)                                                                        'Предупредительный верхний предел
            For Indx = 0 To 31                                                                                                              '32 точки таблицы разряжения/тяги
                CnfgSnd45Prm.Snd5Table(Indx) = CShort((MBRdRegBuf(BaseIndx + 70 + Indx) Xor &H8000) - &H8000)
            Next
            For Indx = 0 To 7                                                                                                               '(Круповый) Название неисправности в виде 8-ми строк по 16 (15+0) символов UNICODE                
                CnfgSnd45Prm.Snd5NameStr(2 * Indx) = MBRdRegBuf(BaseIndx + 102 + Indx) And &HFF                                             'Младший байт входной строки
                CnfgSnd45Prm.Snd5NameStr(2 * Indx + 1) = (MBRdRegBuf(BaseIndx + 102 + Indx) >> 8) And &HFF                                  'Старший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название нижней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * Indx) = MBRdRegBuf(BaseIndx + 110 + Indx) And &HFF                                          'Младший байт входной строки
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * Indx + 1) = (MBRdRegBuf(BaseIndx + 110 + Indx) >> 8) And &HFF                               'Старший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название верхней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * Indx) = MBRdRegBuf(BaseIndx + 119 + Indx) And &HFF                                         'Младший байт входной строки
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * Indx + 1) = (MBRdRegBuf(BaseIndx + 119 + Indx) >> 8) And &HFF                              'Старший байт входной строки
            Next
            '==========================================================================================================================================================================
            ByteBuf = 1                                                                                                                     'Возврат успешного результата выполнения функции
            Return ByteBuf                                                                                                                  'Возврат функции
        Catch ex As Exception
            ' An exception leaves CnfgSnd45Prm partly updated. Fields read before the failing step
            ' hold new values, and the rest keep old ones.
            If EXCPTN_SHW_MD_FL Then MsgBox("InitSetCnfgSnd45Prm() : ---> " & (ex.Message), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return 0                                                                                                                        'Возврат функции    
        End Try
    End Function
    ''' <summary>
    ''' Same steps as InitGetCnfgSnd23Prm on the block at 896..1023, with the checksum going to
    ''' ChckSumBuf(8). Returns 1 on success, or 0 on a bad mark or an exception.
    ''' </summary>
    Private Function InitGetCnfgSnd45Prm() As Byte
        Dim ByteBuf As Byte
        Dim WordBuf As UInt16
        Dim BaseIndx, Indx As Integer
        Try
            ByteBuf = 0
            BaseIndx = 896                                                                                                                  'Базовый адрес для первой структуры
            MBWrRegBuf(BaseIndx + 0) = CnfgSnd45Prm.BlockInitMark                                                                           'Инициализационная сигнатура 
            MBWrRegBuf(BaseIndx + 1) = 0                                                                                                    'Контрольная сумма структуры 
            ' A bad mark leaves ChckSumBuf(8) unchanged and returns 0 after writing only +0 and
            ' +1.
            If CnfgSnd45Prm.BlockInitMark <> &HAAAA Then Return ByteBuf                                                                     'Проверка инициализационной маркерной сигнатуры
            MBWrRegBuf(BaseIndx + 2) = CnfgSnd45Prm.Snd4TypParam                                                                            'Тип неисправности 
            MBWrRegBuf(BaseIndx + 3) = CUShort(CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)                                                                          'Аварийный нижний предел
            MBWrRegBuf(BaseIndx + 4) = CUShort(CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)                                                                          'Предупредительный нижний предел
            MBWrRegBuf(BaseIndx + 5) = CUShort(CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)                                                                         'Аварийный верхний предел
            MBWrRegBuf(BaseIndx + 6) = CUShort(CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)                                                                         'Предупредительный верхний предел
            For Indx = 0 To 31                                                                                                              '32 точки таблицы разряжения/тяги
                MBWrRegBuf(BaseIndx + 7 + Indx) = CUShort(CnfgSnd45Prm.Snd4Table(Indx) And &HFFFF)
            Next
            For Indx = 0 To 7                                                                                                               '(Круповый) Название неисправности в виде 8-ми строк по 16 (15+0) символов UNICODE                
                MBWrRegBuf(BaseIndx + 39 + Indx) = (CUShort(CnfgSnd45Prm.Snd4NameStr(2 * Indx + 1)) << 8) And &HFF00US                     'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 39 + Indx) = MBWrRegBuf(BaseIndx + 39 + Indx) + CnfgSnd45Prm.Snd4NameStr(2 * Indx)                   'Младший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название нижней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                MBWrRegBuf(BaseIndx + 47 + Indx) = (CUShort(CnfgSnd45Prm.Snd4LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00US                   'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 47 + Indx) = MBWrRegBuf(BaseIndx + 47 + Indx) + CnfgSnd45Prm.Snd4LowAlrmStr(2 * Indx)                 'Младший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название верхней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                MBWrRegBuf(BaseIndx + 56 + Indx) = (CUShort(CnfgSnd45Prm.Snd4HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00US                  'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 56 + Indx) = MBWrRegBuf(BaseIndx + 56 + Indx) + CnfgSnd45Prm.Snd4HighAlrmStr(2 * Indx)                'Младший байт входной строки
            Next
            '-------------------------------------------------------------------------------------------------------------------------------------------------------------------
            MBWrRegBuf(BaseIndx + 65) = CnfgSnd45Prm.Snd5TypParam                                                                            'Тип неисправности 
            MBWrRegBuf(BaseIndx + 66) = CUShort(CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)                                                                          'Аварийный нижний предел
            MBWrRegBuf(BaseIndx + 67) = CUShort(CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)                                                                          'Предупредительный нижний предел
            MBWrRegBuf(BaseIndx + 68) = CUShort(CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)                                                                         'Аварийный верхний предел
            MBWrRegBuf(BaseIndx + 69) = CUShort(CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)                                                                         'Предупредительный верхний предел
            For Indx = 0 To 31                                                                                                               '32 точки таблицы разряжения/тяги
                MBWrRegBuf(BaseIndx + 70 + Indx) = CUShort(CnfgSnd45Prm.Snd5Table(Indx) And &HFFFF)
            Next
            For Indx = 0 To 7                                                                                                                '(Круповый) Название неисправности в виде 8-ми строк по 16 (15+0) символов UNICODE                
                MBWrRegBuf(BaseIndx + 102 + Indx) = (CUShort(CnfgSnd45Prm.Snd5NameStr(2 * Indx + 1)) << 8) And &HFF00US                      'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 102 + Indx) = MBWrRegBuf(BaseIndx + 102 + Indx) + CnfgSnd45Prm.Snd5NameStr(2 * Indx)                  'Младший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название нижней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                MBWrRegBuf(BaseIndx + 110 + Indx) = (CUShort(CnfgSnd45Prm.Snd5LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00US                  'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 110 + Indx) = MBWrRegBuf(BaseIndx + 110 + Indx) + CnfgSnd45Prm.Snd5LowAlrmStr(2 * Indx)                'Младший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название верхней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                MBWrRegBuf(BaseIndx + 119 + Indx) = (CUShort(CnfgSnd45Prm.Snd5HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00US                 'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 119 + Indx) = MBWrRegBuf(BaseIndx + 119 + Indx) + CnfgSnd45Prm.Snd5HighAlrmStr(2 * Indx)               'Младший байт входной строки
            Next
            '==========================================================================================================================================================================
            WordBuf = 0                                                                                                                     'Сброс контрольной суммы
            For Indx = 2 To 127                                                                                                             'Проход по входному списку конфигурационных параметров настройки             
                ' The same byte sum as in the other blocks; the 64260 ceiling holds here too.
                WordBuf = WordBuf + (MBWrRegBuf(BaseIndx + Indx) And &HFF) + (MBWrRegBuf(BaseIndx + Indx) >> 8)                             'Подсчет контрольной суммы (проход по контролируемому массиву)
            Next
            ' Slot 8 belongs to the block at 896.
            ChckSumBuf(8) = WordBuf                                                                                                         'Запись контрольной суммы
            ByteBuf = 1                                                                                                                     'Возврат успешного результата выполнения функции

            Return ByteBuf                                                                                                                  'Возврат функции
        Catch ex As Exception
            If EXCPTN_SHW_MD_FL Then MsgBox("InitGetCnfgSnd45Prm() : ---> " & (ex.Message), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return 0                                                                                                                        'Возврат функции    
        End Try
    End Function

    ''' <summary>
    ''' Reads registers 1024..1151 into CnfgSnd67Prm, so MBRdRegBuf must hold at least 1152 entries.
    ''' Returns 1 on success, or 0 on a bad mark or an exception.
    ''' </summary>
    Private Function InitSetCnfgSnd67Prm() As Byte
        Dim ByteBuf As Byte
        Dim Indx As Int32
        Dim BaseIndx As Int32
        Try
            ByteBuf = 0                                                                                                                     'Сброс результата исполнения функции
            BaseIndx = 1024                                                                                                                 'Базовый адрес для первой структуры
            CnfgSnd67Prm.BlockInitMark = MBRdRegBuf(BaseIndx + 0)                                                                           'Инициализационная сигнатура 
            CnfgSnd67Prm.BlockChckSum = MBRdRegBuf(BaseIndx + 1)                                                                            'Контрольная сумма структуры            
            ' With a bad mark, only BlockInitMark and BlockChckSum are updated before returning 0.
            If (CnfgSnd67Prm.BlockInitMark <> &HAAAA) Then Return ByteBuf                                                                   'Проверка инициализационной маркерной сигнатуры
            CnfgSnd67Prm.Snd6TypParam = MBRdRegBuf(BaseIndx + 2)                                                                            'Тип неисправности 
            CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBRdRegBuf(BaseIndx + 3) Xor &H8000) - &H8000)                                                                          'Аварийный нижний предел
            CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBRdRegBuf(BaseIndx + 4) Xor &H8000) - &H8000)                                                                          'Предупредительный нижний предел
            CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBRdRegBuf(BaseIndx + 5) Xor &H8000) - &H8000)                                                                         'Аварийный верхний предел
            CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBRdRegBuf(BaseIndx + 6) Xor &H8000) - &H8000)                                                                         'Предупредительный верхний предел
            For Indx = 0 To 31                                                                                                              '32 точки таблицы разряжения/тяги
                CnfgSnd67Prm.Snd6Table(Indx) = CShort((MBRdRegBuf(BaseIndx + 7 + Indx) Xor &H8000) - &H8000)
            Next
            For Indx = 0 To 7                                                                                                               '(Круповый) Название неисправности в виде 8-ми строк по 16 (15+0) символов UNICODE                
                CnfgSnd67Prm.Snd6NameStr(2 * Indx) = MBRdRegBuf(BaseIndx + 39 + Indx) And &HFF                                              'Младший байт входной строки
                CnfgSnd67Prm.Snd6NameStr(2 * Indx + 1) = (MBRdRegBuf(BaseIndx + 39 + Indx) >> 8) And &HFF                                   'Старший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название нижней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * Indx) = MBRdRegBuf(BaseIndx + 47 + Indx) And &HFF                                           'Младший байт входной строки
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * Indx + 1) = (MBRdRegBuf(BaseIndx + 47 + Indx) >> 8) And &HFF                                'Старший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название верхней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * Indx) = MBRdRegBuf(BaseIndx + 56 + Indx) And &HFF                                          'Младший байт входной строки
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * Indx + 1) = (MBRdRegBuf(BaseIndx + 56 + Indx) >> 8) And &HFF                               'Старший байт входной строки
            Next
            '-------------------------------------------------------------------------------------------------------------------------------------------------------------------
            CnfgSnd67Prm.Snd7TypParam = MBRdRegBuf(BaseIndx + 65)                                                                           'Тип неисправности 
            CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBRdRegBuf(BaseIndx + 66) Xor &H8000) - &H8000)                                                                         'Аварийный нижний предел
            CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBRdRegBuf(BaseIndx + 67) Xor &H8000) - &H8000)                                                                         'Предупредительный нижний предел
            CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBRdRegBuf(BaseIndx + 68) Xor &H8000) - &H8000)                                                                        'Аварийный верхний предел
            CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBRdRegBuf(BaseIndx + 69) Xor &H8000) - &H8000)                                                                        'Предупредительный верхний предел
            For Indx = 0 To 31                                                                                                              '32 точки таблицы разряжения/тяги
                CnfgSnd67Prm.Snd7Table(Indx) = CShort((MBRdRegBuf(BaseIndx + 70 + Indx) Xor &H8000) - &H8000)
            Next
            ' Eight registers for the name, +102..+109, then nine each for the two alarm texts.
            For Indx = 0 To 7                                                                                                               '(Круповый) Название неисправности в виде 8-ми строк по 16 (15+0) символов UNICODE                
                CnfgSnd67Prm.Snd7NameStr(2 * Indx) = MBRdRegBuf(BaseIndx + 102 + Indx) And &HFF                                             'Младший байт входной строки
                CnfgSnd67Prm.Snd7NameStr(2 * Indx + 1) = (MBRdRegBuf(BaseIndx + 102 + Indx) >> 8) And &HFF                                  'Старший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название нижней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * Indx) = MBRdRegBuf(BaseIndx + 110 + Indx) And &HFF                                          'Младший байт входной строки
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * Indx + 1) = (MBRdRegBuf(BaseIndx + 110 + Indx) >> 8) And &HFF                               'Старший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название верхней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * Indx) = MBRdRegBuf(BaseIndx + 119 + Indx) And &HFF                                         'Младший байт входной строки
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * Indx + 1) = (MBRdRegBuf(BaseIndx + 119 + Indx) >> 8) And &HFF                              'Старший байт входной строки
            Next
            '==========================================================================================================================================================================
            ByteBuf = 1                                                                                                                     'Возврат успешного результата выполнения функции
            Return ByteBuf                                                                                                                  'Возврат функции
        Catch ex As Exception
            If EXCPTN_SHW_MD_FL Then MsgBox("InitSetCnfgSnd67Prm() : ---> " & (ex.Message), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return 0                                                                                                                        'Возврат функции    
        End Try
    End Function

    ''' <summary>
    ''' Writes CnfgSnd67Prm into registers 1024..1151, so MBWrRegBuf must hold at least 1152
    ''' entries. The checksum goes to ChckSumBuf(9).
    ''' </summary>
    Private Function InitGetCnfgSnd67Prm() As Byte
        Dim ByteBuf As Byte
        Dim WordBuf As UInt16
        Dim BaseIndx, Indx As Integer
        Try
            ByteBuf = 0
            BaseIndx = 1024                                                                                                                 'Базовый адрес для первой структуры
            MBWrRegBuf(BaseIndx + 0) = CnfgSnd67Prm.BlockInitMark                                                                           'Инициализационная сигнатура 
            MBWrRegBuf(BaseIndx + 1) = 0                                                                                                    'Контрольная сумма структуры 
            ' A bad mark leaves ChckSumBuf(9) unchanged and returns 0 after writing only +0 and
            ' +1.
            If CnfgSnd67Prm.BlockInitMark <> &HAAAA Then Return ByteBuf                                                                     'Проверка инициализационной маркерной сигнатуры
            MBWrRegBuf(BaseIndx + 2) = CnfgSnd67Prm.Snd6TypParam                                                                            'Тип неисправности 
            MBWrRegBuf(BaseIndx + 3) = CUShort(CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)                                                                          'Аварийный нижний предел
            MBWrRegBuf(BaseIndx + 4) = CUShort(CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)                                                                          'Предупредительный нижний предел
            MBWrRegBuf(BaseIndx + 5) = CUShort(CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)                                                                         'Аварийный верхний предел
            MBWrRegBuf(BaseIndx + 6) = CUShort(CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)                                                                         'Предупредительный верхний предел
            For Indx = 0 To 31                                                                                                              '32 точки таблицы разряжения/тяги
                MBWrRegBuf(BaseIndx + 7 + Indx) = CUShort(CnfgSnd67Prm.Snd6Table(Indx) And &HFFFF)
            Next
            For Indx = 0 To 7                                                                                                               '(Круповый) Название неисправности в виде 8-ми строк по 16 (15+0) символов UNICODE                
                MBWrRegBuf(BaseIndx + 39 + Indx) = (CUShort(CnfgSnd67Prm.Snd6NameStr(2 * Indx + 1)) << 8) And &HFF00US                     'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 39 + Indx) = MBWrRegBuf(BaseIndx + 39 + Indx) + CnfgSnd67Prm.Snd6NameStr(2 * Indx)                   'Младший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название нижней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                MBWrRegBuf(BaseIndx + 47 + Indx) = (CUShort(CnfgSnd67Prm.Snd6LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00US                   'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 47 + Indx) = MBWrRegBuf(BaseIndx + 47 + Indx) + CnfgSnd67Prm.Snd6LowAlrmStr(2 * Indx)                 'Младший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название верхней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                MBWrRegBuf(BaseIndx + 56 + Indx) = (CUShort(CnfgSnd67Prm.Snd6HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00US                  'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 56 + Indx) = MBWrRegBuf(BaseIndx + 56 + Indx) + CnfgSnd67Prm.Snd6HighAlrmStr(2 * Indx)                'Младший байт входной строки
            Next
            '-------------------------------------------------------------------------------------------------------------------------------------------------------------------
            MBWrRegBuf(BaseIndx + 65) = CnfgSnd67Prm.Snd7TypParam                                                                            'Тип неисправности 
            MBWrRegBuf(BaseIndx + 66) = CUShort(CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)                                                                          'Аварийный нижний предел
            MBWrRegBuf(BaseIndx + 67) = CUShort(CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)                                                                          'Предупредительный нижний предел
            MBWrRegBuf(BaseIndx + 68) = CUShort(CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)                                                                         'Аварийный верхний предел
            MBWrRegBuf(BaseIndx + 69) = CUShort(CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)                                                                         'Предупредительный верхний предел
            For Indx = 0 To 31                                                                                                               '32 точки таблицы разряжения/тяги
                MBWrRegBuf(BaseIndx + 70 + Indx) = CUShort(CnfgSnd67Prm.Snd7Table(Indx) And &HFFFF)
            Next
            For Indx = 0 To 7                                                                                                                '(Круповый) Название неисправности в виде 8-ми строк по 16 (15+0) символов UNICODE                
                MBWrRegBuf(BaseIndx + 102 + Indx) = (CUShort(CnfgSnd67Prm.Snd7NameStr(2 * Indx + 1)) << 8) And &HFF00US                      'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 102 + Indx) = MBWrRegBuf(BaseIndx + 102 + Indx) + CnfgSnd67Prm.Snd7NameStr(2 * Indx)                  'Младший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название нижней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                MBWrRegBuf(BaseIndx + 110 + Indx) = (CUShort(CnfgSnd67Prm.Snd7LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00US                  'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 110 + Indx) = MBWrRegBuf(BaseIndx + 110 + Indx) + CnfgSnd67Prm.Snd7LowAlrmStr(2 * Indx)                'Младший байт входной строки
            Next
            For Indx = 0 To 8                                                                                                               '(Крупповый) Название верхней аварии в виде 8-ми строк по 16 (15+0) символов UNICODE 
                MBWrRegBuf(BaseIndx + 119 + Indx) = (CUShort(CnfgSnd67Prm.Snd7HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00US                 'Старший байт входной строки
                MBWrRegBuf(BaseIndx + 119 + Indx) = MBWrRegBuf(BaseIndx + 119 + Indx) + CnfgSnd67Prm.Snd7HighAlrmStr(2 * Indx)               'Младший байт входной строки
            Next
            '==========================================================================================================================================================================
            WordBuf = 0                                                                                                                     'Сброс контрольной суммы
            For Indx = 2 To 127                                                                                                             'Проход по входному списку конфигурационных параметров настройки             
                WordBuf = WordBuf + (MBWrRegBuf(BaseIndx + Indx) And &HFF) + (MBWrRegBuf(BaseIndx + Indx) >> 8)                             'Подсчет контрольной суммы (проход по контролируемому массиву)
            Next
            ' Slot 9 is the highest index used here, which is why ChckSumBuf needs at least 10
            ' elements.
            ChckSumBuf(9) = WordBuf                                                                                                         'Запись контрольной суммы
            ByteBuf = 1                                                                                                                     'Возврат успешного результата выполнения функции

            Return ByteBuf                                                                                                                  'Возврат функции
        Catch ex As Exception
            If EXCPTN_SHW_MD_FL Then MsgBox("InitGetCnfgSnd67Prm() : ---> " & (ex.Message), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return 0                                                                                                                        'Возврат функции    
        End Try
    End Function

#End Region

End Class
End Namespace
