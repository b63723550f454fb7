' Builds default parameter blocks, each holding two sensor slots. Every constructor follows the
' same steps: it sizes the per-slot arrays, writes the 0xAAAA marker, and zeroes the checksum and
' limits. Only when DefParam is True does it then fill each slot with a preset type code, alarm
' and warning limits, a 32-entry table and three byte strings. Snd67PrmStrctr declares the same
' field layout for slots six and seven. All state lives in the structure instance, and the Boolean
' constructor must run before any array is used, because that is the only place the arrays are
' allocated.
Option Explicit On
Namespace D9001D
Partial Public Class ConfigStrctr


    Partial Public Structure Snd23PrmStrctr

        ''' <summary>
        ''' Allocates the arrays whatever DefParam is, so New(False) still yields a usable block.
        ''' ReDim takes the upper bound, so 31 gives 32 entries, and each slot gets arrays of 32,
        ''' 16, 18 and 18 elements. In the False case all of them are zero and only BlockInitMark is
        ''' set; True then overwrites the zeroed values with the presets below.
        ''' </summary>
        Public Sub New(ByVal DefParam As Boolean)
            ReDim Me.Snd2Table(31)
            ReDim Me.Snd2NameStr(15)
            ReDim Me.Snd2LowAlrmStr(17)
            ReDim Me.Snd2HighAlrmStr(17)
            ReDim Me.Snd3Table(31)
            ReDim Me.Snd3NameStr(15)
            ReDim Me.Snd3LowAlrmStr(17)
            ReDim Me.Snd3HighAlrmStr(17)
            ' The marker is written in both the preset and the blank case, so on its own it does
            ' not tell a filled block from an empty one.
            Me.BlockInitMark = &HAAAA
            ' The checksum is left at zero; nothing in this constructor derives it from the other
            ' fields it sets.
            Me.BlockChckSum = 0
            Me.Snd2TypParam = 0
            Me.Snd2LowAlrmLim = 0
            Me.Snd2LowWarnLim = 0
            Me.Snd2HighAlrmLim = 0
            Me.Snd2HighWarnLim = 0
            Me.Snd3TypParam = 0
            Me.Snd3LowAlrmLim = 0
            Me.Snd3LowWarnLim = 0
            Me.Snd3HighAlrmLim = 0
            Me.Snd3HighWarnLim = 0
            ' Only this branch differs between the two modes; any limit that is not assigned
            ' inside it keeps the zero written above.
            If DefParam Then
                ' For this slot only the low pair of limits is nonzero in the defaults: the
                ' warning level 250 sits 150 above the low alarm level 100, while both high limits
                ' stay 0.
                Me.Snd2TypParam = &H3005
                Me.Snd2LowAlrmLim = 100
                Me.Snd2LowWarnLim = 250
                Me.Snd2HighAlrmLim = 0
                Me.Snd2HighWarnLim = 0

                ' The table is filled as 16 consecutive pairs, even index first. Five distinct
                ' pairs, (3,0), (50,250), (85,500), (120,750) and (182,1000), occupy indices 0 to
                ' 9. The last of these is copied into every remaining pair through index 31, so
                ' all 32 entries hold preset values rather than trailing zeros.
                Me.Snd2Table(0) = 3 : Me.Snd2Table(1) = 0
                Me.Snd2Table(2) = 50 : Me.Snd2Table(3) = 250
                Me.Snd2Table(4) = 85 : Me.Snd2Table(5) = 500
                Me.Snd2Table(6) = 120 : Me.Snd2Table(7) = 750
                Me.Snd2Table(8) = 182 : Me.Snd2Table(9) = 1000
                Me.Snd2Table(10) = 182 : Me.Snd2Table(11) = 1000
                Me.Snd2Table(12) = 182 : Me.Snd2Table(13) = 1000
                Me.Snd2Table(14) = 182 : Me.Snd2Table(15) = 1000
                Me.Snd2Table(16) = 182 : Me.Snd2Table(17) = 1000
                Me.Snd2Table(18) = 182 : Me.Snd2Table(19) = 1000
                Me.Snd2Table(20) = 182 : Me.Snd2Table(21) = 1000
                Me.Snd2Table(22) = 182 : Me.Snd2Table(23) = 1000
                Me.Snd2Table(24) = 182 : Me.Snd2Table(25) = 1000
                Me.Snd2Table(26) = 182 : Me.Snd2Table(27) = 1000
                Me.Snd2Table(28) = 182 : Me.Snd2Table(29) = 1000
                Me.Snd2Table(30) = 182 : Me.Snd2Table(31) = 1000

                'название датчика FUEL LEVEL
                Me.Snd2NameStr(0) = 32 : Me.Snd2NameStr(1) = 32 : Me.Snd2NameStr(2) = 32 : Me.Snd2NameStr(3) = 70
                Me.Snd2NameStr(4) = 85 : Me.Snd2NameStr(5) = 69 : Me.Snd2NameStr(6) = 76 : Me.Snd2NameStr(7) = 32
                Me.Snd2NameStr(8) = 76 : Me.Snd2NameStr(9) = 69 : Me.Snd2NameStr(10) = 86 : Me.Snd2NameStr(11) = 69
                Me.Snd2NameStr(12) = 76 : Me.Snd2NameStr(13) = 32 : Me.Snd2NameStr(14) = 32 : Me.Snd2NameStr(15) = 32


                ' Each message array is filled to exactly its 18 elements, and the name array
                ' above uses all 16, so no write goes past the bounds set by ReDim.
                Me.Snd2LowAlrmStr(0) = 32 : Me.Snd2LowAlrmStr(1) = 32 : Me.Snd2LowAlrmStr(2) = 76 : Me.Snd2LowAlrmStr(3) = 79
                Me.Snd2LowAlrmStr(4) = 87 : Me.Snd2LowAlrmStr(5) = 32 : Me.Snd2LowAlrmStr(6) = 70 : Me.Snd2LowAlrmStr(7) = 85
                Me.Snd2LowAlrmStr(8) = 69 : Me.Snd2LowAlrmStr(9) = 76 : Me.Snd2LowAlrmStr(10) = 32 : Me.Snd2LowAlrmStr(11) = 76
                Me.Snd2LowAlrmStr(12) = 69 : Me.Snd2LowAlrmStr(13) = 86 : Me.Snd2LowAlrmStr(14) = 69 : Me.Snd2LowAlrmStr(15) = 76
                Me.Snd2LowAlrmStr(16) = 32 : Me.Snd2LowAlrmStr(17) = 32

                Me.Snd2HighAlrmStr(0) = 32 : Me.Snd2HighAlrmStr(1) = 32 : Me.Snd2HighAlrmStr(2) = 72 : Me.Snd2HighAlrmStr(3) = 73
                Me.Snd2HighAlrmStr(4) = 71 : Me.Snd2HighAlrmStr(5) = 72 : Me.Snd2HighAlrmStr(6) = 32 : Me.Snd2HighAlrmStr(7) = 70
                Me.Snd2HighAlrmStr(8) = 85 : Me.Snd2HighAlrmStr(9) = 69 : Me.Snd2HighAlrmStr(10) = 76 : Me.Snd2HighAlrmStr(11) = 32
                Me.Snd2HighAlrmStr(12) = 76 : Me.Snd2HighAlrmStr(13) = 69 : Me.Snd2HighAlrmStr(14) = 86 : Me.Snd2HighAlrmStr(15) = 69
                Me.Snd2HighAlrmStr(16) = 76 : Me.Snd2HighAlrmStr(17) = 32

                ' The second slot's defaults use the high side instead: alarm 1000 and warning
                ' 900, with both low limits zero.
                Me.Snd3TypParam = &HC007
                Me.Snd3LowAlrmLim = 0
                Me.Snd3LowWarnLim = 0
                Me.Snd3HighAlrmLim = 1000
                Me.Snd3HighWarnLim = 900
                ' Unlike the first slot's table, here the second element of each pair falls as the
                ' first rises, from 38 paired with 1000 down to 1684 paired with 20. That gives
                ' six distinct pairs in indices 0 to 11, with (1684,20) repeated through index 31.
                Me.Snd3Table(0) = 38 : Me.Snd3Table(1) = 1000
                Me.Snd3Table(2) = 51 : Me.Snd3Table(3) = 900
                Me.Snd3Table(4) = 134 : Me.Snd3Table(5) = 600
                Me.Snd3Table(6) = 358 : Me.Snd3Table(7) = 390
                Me.Snd3Table(8) = 568 : Me.Snd3Table(9) = 200
                Me.Snd3Table(10) = 1684 : Me.Snd3Table(11) = 20
                Me.Snd3Table(12) = 1684 : Me.Snd3Table(13) = 20
                Me.Snd3Table(14) = 1684 : Me.Snd3Table(15) = 20
                Me.Snd3Table(16) = 1684 : Me.Snd3Table(17) = 20
                Me.Snd3Table(18) = 1684 : Me.Snd3Table(19) = 20
                Me.Snd3Table(20) = 1684 : Me.Snd3Table(21) = 20
                Me.Snd3Table(22) = 1684 : Me.Snd3Table(23) = 20
                Me.Snd3Table(24) = 1684 : Me.Snd3Table(25) = 20
                Me.Snd3Table(26) = 1684 : Me.Snd3Table(27) = 20
                Me.Snd3Table(28) = 1684 : Me.Snd3Table(29) = 20
                Me.Snd3Table(30) = 1684 : Me.Snd3Table(31) = 20

                'название датчика OIL TEMPERATURE
                Me.Snd3NameStr(0) = 32 : Me.Snd3NameStr(1) = 79 : Me.Snd3NameStr(2) = 73 : Me.Snd3NameStr(3) = 76
                Me.Snd3NameStr(4) = 32 : Me.Snd3NameStr(5) = 84 : Me.Snd3NameStr(6) = 69 : Me.Snd3NameStr(7) = 77
                Me.Snd3NameStr(8) = 80 : Me.Snd3NameStr(9) = 69 : Me.Snd3NameStr(10) = 82 : Me.Snd3NameStr(11) = 65
                Me.Snd3NameStr(12) = 84 : Me.Snd3NameStr(13) = 85 : Me.Snd3NameStr(14) = 82 : Me.Snd3NameStr(15) = 69

                Me.Snd3LowAlrmStr(0) = 32 : Me.Snd3LowAlrmStr(1) = 32 : Me.Snd3LowAlrmStr(2) = 32 : Me.Snd3LowAlrmStr(3) = 76
                Me.Snd3LowAlrmStr(4) = 79 : Me.Snd3LowAlrmStr(5) = 87 : Me.Snd3LowAlrmStr(6) = 32 : Me.Snd3LowAlrmStr(7) = 79
                Me.Snd3LowAlrmStr(8) = 73 : Me.Snd3LowAlrmStr(9) = 76 : Me.Snd3LowAlrmStr(10) = 32 : Me.Snd3LowAlrmStr(11) = 84
                Me.Snd3LowAlrmStr(12) = 69 : Me.Snd3LowAlrmStr(13) = 77 : Me.Snd3LowAlrmStr(14) = 80 : Me.Snd3LowAlrmStr(15) = 32
                Me.Snd3LowAlrmStr(16) = 32 : Me.Snd3LowAlrmStr(17) = 32

                Me.Snd3HighAlrmStr(0) = 32 : Me.Snd3HighAlrmStr(1) = 32 : Me.Snd3HighAlrmStr(2) = 72 : Me.Snd3HighAlrmStr(3) = 73
                Me.Snd3HighAlrmStr(4) = 71 : Me.Snd3HighAlrmStr(5) = 72 : Me.Snd3HighAlrmStr(6) = 32 : Me.Snd3HighAlrmStr(7) = 79
                Me.Snd3HighAlrmStr(8) = 73 : Me.Snd3HighAlrmStr(9) = 76 : Me.Snd3HighAlrmStr(10) = 32 : Me.Snd3HighAlrmStr(11) = 84
                Me.Snd3HighAlrmStr(12) = 69 : Me.Snd3HighAlrmStr(13) = 77 : Me.Snd3HighAlrmStr(14) = 80 : Me.Snd3HighAlrmStr(15) = 32
                Me.Snd3HighAlrmStr(16) = 32 : Me.Snd3HighAlrmStr(17) = 32
            End If
        End Sub
    End Structure

    ''' <summary>
    ''' Holds the parameter block for slots four and five: a shared marker and checksum, then for
    ''' each slot a type code, four signed limits, a conversion table and three byte strings.
    ''' Members declared with Dim inside a structure are Public, so callers read and write them
    ''' directly.
    ''' </summary>
    Public Structure Snd45PrmStrctr
        Dim BlockInitMark As UShort 'значение 0xAAAA, признак работы по ней после последнего старта микроконтроллера
        Dim BlockChckSum As UShort 'контрольная сумма 
        Dim Snd4TypParam As UShort 'тип используемого датчика. 
        ''' <summary>
        ''' Limits are Short, so negative values down to -32768 fit. The type code and marker are
        ''' UShort, which lets 0xAAAA and codes such as 0xC009 (49161) be stored without overflowing
        ''' a signed 16-bit field.
        ''' </summary>
        Dim Snd4LowAlrmLim As Short 'нижняя граница аварии
        Dim Snd4LowWarnLim As Short 'нижний порог предупреждения
        Dim Snd4HighAlrmLim As Short 'верхняя граница аварии
        Dim Snd4HighWarnLim As Short 'верхний порог предупреждения
        ''' <summary>
        ''' Sized to 32 Shorts by the constructor and filled as 16 pairs.
        ''' </summary>
        Dim Snd4Table() As Short 'таблица перевода сигнала в величину уровня 
        ''' <summary>
        ''' Holds 16 bytes after construction; the two message arrays below hold 18.
        ''' </summary>
        Dim Snd4NameStr() As Byte 'название 
        Dim Snd4LowAlrmStr() As Byte 'сообщение об аварии при пересечении нижнего порога аварии
        Dim Snd4HighAlrmStr() As Byte 'сообщение об аварии при пересечении верхнего порога аварии
        Dim Snd5TypParam As UShort 'тип датчика
        Dim Snd5LowAlrmLim As Short 'нижняя граница аварии
        Dim Snd5LowWarnLim As Short 'нижний порог предупреждения
        Dim Snd5HighAlrmLim As Short 'верхняя граница аварии
        Dim Snd5HighWarnLim As Short 'верхний порог предупреждения
        Dim Snd5Table() As Short 'таблица перевода
        Dim Snd5NameStr() As Byte 'название
        Dim Snd5LowAlrmStr() As Byte 'сообщение об аварии при пересечении нижнего порога аварии
        Dim Snd5HighAlrmStr() As Byte 'сообщение об аварии при пересечении верхнего порога аварии

        ''' <summary>
        ''' Uses the same sequence as the slot two/three constructor: allocate, mark, zero, then
        ''' fill presets only when DefParam is True.
        ''' </summary>
        Public Sub New(ByVal DefParam As Boolean)
            ReDim Me.Snd4Table(31)
            ReDim Me.Snd4NameStr(15)
            ReDim Me.Snd4LowAlrmStr(17)
            ReDim Me.Snd4HighAlrmStr(17)

            ' Slot five's arrays get the same sizes as slot four's, so code indexing either slot
            ' can use the same bounds.
            ReDim Me.Snd5Table(31)
            ReDim Me.Snd5NameStr(15)
            ReDim Me.Snd5LowAlrmStr(17)
            ReDim Me.Snd5HighAlrmStr(17)
            Me.BlockInitMark = &HAAAA
            Me.BlockChckSum = 0
            Me.Snd4TypParam = 0
            Me.Snd4LowAlrmLim = 0
            Me.Snd4LowWarnLim = 0
            Me.Snd4HighAlrmLim = 0
            Me.Snd4HighWarnLim = 0
            Me.Snd5TypParam = 0
            Me.Snd5LowAlrmLim = 0
            Me.Snd5LowWarnLim = 0
            Me.Snd5HighAlrmLim = 0
            Me.Snd5HighWarnLim = 0
            If DefParam Then
                ' Slot four defaults to high-side limits, with the warning level 800 sitting 100
                ' below the alarm level 900 and both low limits zero.
                Me.Snd4TypParam = &HC009
                Me.Snd4LowAlrmLim = 0
                Me.Snd4LowWarnLim = 0
                Me.Snd4HighAlrmLim = 900
                Me.Snd4HighWarnLim = 800

                ' Five distinct pairs appear here, with the second element falling from 1060 to
                ' 270 as the first rises from 23 to 180. Then (276,0) fills pairs 5 to 15, which
                ' are indices 10 to 31, so the table ends at a second element of zero.
                Me.Snd4Table(0) = 23 : Me.Snd4Table(1) = 1060
                Me.Snd4Table(2) = 35 : Me.Snd4Table(3) = 900
                Me.Snd4Table(4) = 60 : Me.Snd4Table(5) = 720
                Me.Snd4Table(6) = 104 : Me.Snd4Table(7) = 520
                Me.Snd4Table(8) = 180 : Me.Snd4Table(9) = 270
                Me.Snd4Table(10) = 276 : Me.Snd4Table(11) = 0
                Me.Snd4Table(12) = 276 : Me.Snd4Table(13) = 0
                Me.Snd4Table(14) = 276 : Me.Snd4Table(15) = 0
                Me.Snd4Table(16) = 276 : Me.Snd4Table(17) = 0
                Me.Snd4Table(18) = 276 : Me.Snd4Table(19) = 0
                Me.Snd4Table(20) = 276 : Me.Snd4Table(21) = 0
                Me.Snd4Table(22) = 276 : Me.Snd4Table(23) = 0
                Me.Snd4Table(24) = 276 : Me.Snd4Table(25) = 0
                Me.Snd4Table(26) = 276 : Me.Snd4Table(27) = 0
                Me.Snd4Table(28) = 276 : Me.Snd4Table(29) = 0
                Me.Snd4Table(30) = 276 : Me.Snd4Table(31) = 0

                'название датчика 
                Me.Snd4NameStr(0) = 32 : Me.Snd4NameStr(1) = 32 : Me.Snd4NameStr(2) = 32 : Me.Snd4NameStr(3) = 67
                Me.Snd4NameStr(4) = 65 : Me.Snd4NameStr(5) = 78 : Me.Snd4NameStr(6) = 79 : Me.Snd4NameStr(7) = 80
                Me.Snd4NameStr(8) = 89 : Me.Snd4NameStr(9) = 32 : Me.Snd4NameStr(10) = 84 : Me.Snd4NameStr(11) = 69
                Me.Snd4NameStr(12) = 77 : Me.Snd4NameStr(13) = 80 : Me.Snd4NameStr(14) = 32 : Me.Snd4NameStr(15) = 32


                Me.Snd4LowAlrmStr(0) = 32 : Me.Snd4LowAlrmStr(1) = 32 : Me.Snd4LowAlrmStr(2) = 76 : Me.Snd4LowAlrmStr(3) = 79
                Me.Snd4LowAlrmStr(4) = 87 : Me.Snd4LowAlrmStr(5) = 32 : Me.Snd4LowAlrmStr(6) = 67 : Me.Snd4LowAlrmStr(7) = 65
                Me.Snd4LowAlrmStr(8) = 78 : Me.Snd4LowAlrmStr(9) = 79 : Me.Snd4LowAlrmStr(10) = 80 : Me.Snd4LowAlrmStr(11) = 89
                Me.Snd4LowAlrmStr(12) = 32 : Me.Snd4LowAlrmStr(13) = 84 : Me.Snd4LowAlrmStr(14) = 69 : Me.Snd4LowAlrmStr(15) = 77
                Me.Snd4LowAlrmStr(16) = 80 : Me.Snd4LowAlrmStr(17) = 32

                Me.Snd4HighAlrmStr(0) = 32 : Me.Snd4HighAlrmStr(1) = 72 : Me.Snd4HighAlrmStr(2) = 73 : Me.Snd4HighAlrmStr(3) = 71
                Me.Snd4HighAlrmStr(4) = 72 : Me.Snd4HighAlrmStr(5) = 32 : Me.Snd4HighAlrmStr(6) = 67 : Me.Snd4HighAlrmStr(7) = 65
                Me.Snd4HighAlrmStr(8) = 78 : Me.Snd4HighAlrmStr(9) = 79 : Me.Snd4HighAlrmStr(10) = 80 : Me.Snd4HighAlrmStr(11) = 89
                Me.Snd4HighAlrmStr(12) = 32 : Me.Snd4HighAlrmStr(13) = 84 : Me.Snd4HighAlrmStr(14) = 69 : Me.Snd4HighAlrmStr(15) = 77
                Me.Snd4HighAlrmStr(16) = 80 : Me.Snd4HighAlrmStr(17) = 32

                ' Slot five receives exactly the same limits and table values as slot four; only
                ' its type code and its three byte strings differ. Each slot has its own arrays,
                ' so editing one slot's table leaves the other unchanged.
                Me.Snd5TypParam = &HC00B
                Me.Snd5LowAlrmLim = 0
                Me.Snd5LowWarnLim = 0
                Me.Snd5HighAlrmLim = 900
                Me.Snd5HighWarnLim = 800

                Me.Snd5Table(0) = 23 : Me.Snd5Table(1) = 1060
                Me.Snd5Table(2) = 35 : Me.Snd5Table(3) = 900
                Me.Snd5Table(4) = 60 : Me.Snd5Table(5) = 720
                Me.Snd5Table(6) = 104 : Me.Snd5Table(7) = 520
                Me.Snd5Table(8) = 180 : Me.Snd5Table(9) = 270
                Me.Snd5Table(10) = 276 : Me.Snd5Table(11) = 0
                Me.Snd5Table(12) = 276 : Me.Snd5Table(13) = 0
                Me.Snd5Table(14) = 276 : Me.Snd5Table(15) = 0
                Me.Snd5Table(16) = 276 : Me.Snd5Table(17) = 0
                Me.Snd5Table(18) = 276 : Me.Snd5Table(19) = 0
                Me.Snd5Table(20) = 276 : Me.Snd5Table(21) = 0
                Me.Snd5Table(22) = 276 : Me.Snd5Table(23) = 0
                Me.Snd5Table(24) = 276 : Me.Snd5Table(25) = 0
                Me.Snd5Table(26) = 276 : Me.Snd5Table(27) = 0
                Me.Snd5Table(28) = 276 : Me.Snd5Table(29) = 0
                Me.Snd5Table(30) = 276 : Me.Snd5Table(31) = 0

                'название датчика 
                Me.Snd5NameStr(0) = 32 : Me.Snd5NameStr(1) = 32 : Me.Snd5NameStr(2) = 65 : Me.Snd5NameStr(3) = 77
                Me.Snd5NameStr(4) = 66 : Me.Snd5NameStr(5) = 73 : Me.Snd5NameStr(6) = 69 : Me.Snd5NameStr(7) = 78
                Me.Snd5NameStr(8) = 84 : Me.Snd5NameStr(9) = 32 : Me.Snd5NameStr(10) = 84 : Me.Snd5NameStr(11) = 69
                Me.Snd5NameStr(12) = 77 : Me.Snd5NameStr(13) = 80 : Me.Snd5NameStr(14) = 32 : Me.Snd5NameStr(15) = 32


                Me.Snd5LowAlrmStr(0) = 32 : Me.Snd5LowAlrmStr(1) = 76 : Me.Snd5LowAlrmStr(2) = 79 : Me.Snd5LowAlrmStr(3) = 87
                Me.Snd5LowAlrmStr(4) = 32 : Me.Snd5LowAlrmStr(5) = 65 : Me.Snd5LowAlrmStr(6) = 77 : Me.Snd5LowAlrmStr(7) = 66
                Me.Snd5LowAlrmStr(8) = 73 : Me.Snd5LowAlrmStr(9) = 69 : Me.Snd5LowAlrmStr(10) = 78 : Me.Snd5LowAlrmStr(11) = 84
                Me.Snd5LowAlrmStr(12) = 32 : Me.Snd5LowAlrmStr(13) = 84 : Me.Snd5LowAlrmStr(14) = 69 : Me.Snd5LowAlrmStr(15) = 77
                Me.Snd5LowAlrmStr(16) = 80 : Me.Snd5LowAlrmStr(17) = 32

                ' This array is written through index 17 like the others, so its length matches
                ' the 18 elements allocated above.
                Me.Snd5HighAlrmStr(0) = 32 : Me.Snd5HighAlrmStr(1) = 72 : Me.Snd5HighAlrmStr(2) = 73 : Me.Snd5HighAlrmStr(3) = 71
                Me.Snd5HighAlrmStr(4) = 72 : Me.Snd5HighAlrmStr(5) = 32 : Me.Snd5HighAlrmStr(6) = 65 : Me.Snd5HighAlrmStr(7) = 77
                Me.Snd5HighAlrmStr(8) = 66 : Me.Snd5HighAlrmStr(9) = 73 : Me.Snd5HighAlrmStr(10) = 69 : Me.Snd5HighAlrmStr(11) = 78
                Me.Snd5HighAlrmStr(12) = 84 : Me.Snd5HighAlrmStr(13) = 32 : Me.Snd5HighAlrmStr(14) = 84 : Me.Snd5HighAlrmStr(15) = 69
                Me.Snd5HighAlrmStr(16) = 77 : Me.Snd5HighAlrmStr(17) = 80


            End If
        End Sub
    End Structure

    Partial Public Structure Snd67PrmStrctr
        ''' <summary>
        ''' A parameterless New of this structure leaves every array Nothing and every number zero,
        ''' BlockInitMark included. Indexing any table or string array before it is sized therefore
        ''' raises an exception.
        ''' </summary>
        Dim BlockInitMark As UShort 'значение 0xAAAA, признак работы по ней после последнего старта микроконтроллера
        Dim BlockChckSum As UShort 'контрольная сумма 
        Dim Snd6TypParam As UShort 'тип используемого датчика. может быть 2 - 3,1 см, 4 - 10 см, 8, 1 м
        Dim Snd6LowAlrmLim As Short 'нижняя граница аварии
        Dim Snd6LowWarnLim As Short 'нижний порог предупреждения
        Dim Snd6HighAlrmLim As Short 'верхняя граница аварии
        Dim Snd6HighWarnLim As Short 'верхний порог предупреждения
        Dim Snd6Table() As Short 'таблица перевода сигнала в величину уровня 
        Dim Snd6NameStr() As Byte 'название
        Dim Snd6LowAlrmStr() As Byte 'сообщение об аварии при пересечении нижнего порога аварии
        Dim Snd6HighAlrmStr() As Byte 'сообщение об аварии при пересечении верхнего порога аварии
        ''' <summary>
        ''' Slot seven repeats slot six's field order and types, mirroring the slot four/five
        ''' pairing in Snd45PrmStrctr.
        ''' </summary>
        Dim Snd7TypParam As UShort 'тип датчика
        Dim Snd7LowAlrmLim As Short 'нижняя граница аварии
        Dim Snd7LowWarnLim As Short 'нижний порог предупреждения
        Dim Snd7HighAlrmLim As Short 'верхняя граница аварии
        Dim Snd7HighWarnLim As Short 'верхний порог предупреждения
        Dim Snd7Table() As Short 'таблица перевода 
        Dim Snd7NameStr() As Byte 'название 
        Dim Snd7LowAlrmStr() As Byte 'сообщение об аварии при пересечении нижнего порога аварии
        Dim Snd7HighAlrmStr() As Byte 'сообщение об аварии при пересечении верхнего порога аварии

    End Structure

End Class
End Namespace
