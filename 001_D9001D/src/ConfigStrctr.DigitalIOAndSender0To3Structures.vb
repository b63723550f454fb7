Option Strict Off
Option Explicit On

Namespace D9001D
Partial Public Class ConfigStrctr

    '=========================================================================================
    '===================== Parameters for  control of the ED Unit by a DIN Rail PLC ==========
    '=========================================================================================

    '=========================================================================================
    '===================== Parameters for the Digital Input and Outputs ======================
    '=========================================================================================
    Partial Public Structure DIOPrmStrctr
        'Parameters for the control of the Digital IO of a Din Rail ED Unit
        ' From 0 to 7 are the digital inputs
        ' From 0 to 7 are the relay outputs

        ''' <summary>
        ''' Allocates every array whatever DefParam is, so after this call no array field is
        ''' Nothing. With DefParam False the arrays stay all zero, while BlockInitMark is still set
        ''' to &amp;HAAAA. The implicit parameterless New of a structure skips all of this and
        ''' leaves the arrays Nothing. Copying the structure copies only the array references, so
        ''' both copies share the same arrays.
        ''' </summary>
        Sub New(DefParam As Boolean)
            BlockInitMark = &HAAAAUS
            BlockChckSum = 0

            ' ReDim takes the upper bound, not the count, so these arrays get 44, 40, 8, 21, 21
            ' and 16 elements. Writing one index past the bound throws IndexOutOfRangeException.
            ReDim DigINParam(43)
            ReDim DigOUTParam(39)
            ReDim LEDParam(7)
            ReDim EMailAddress1a(20)
            ReDim EMailAddress1b(20)
            ReDim APNNameExtn(15)

            ' DefParam only fills in values. The array sizes are fixed above, so the block layout
            ' is the same either way.
            If DefParam = True Then

                '========================
                'Prgramming the digital inputs with default vaules
                '========================

                DigINParam(0) = &H4881US   'Char(72)Char(129) 'UPS Battery Power 1  -- Allows the unit to select an alternate power source in addition to SLA
                DigINParam(1) = &H4882US  'Char(72)Char(130)  'UPS Battery Power 2 - not used in autoselect VREG mode or not used at all.
                DigINParam(2) = &H5US      'Char(00)Char(05)  'UPS Battery Power 3 Inform Loss of Power Supply.  The Status Update bit is used to inform the UPS that the onboard battery has failed. Also the Alarm bit is set
                DigINParam(3) = &H4883US   'Char(72)Char(131)  'UPS Battery Power 4 - not used at all.
                DigINParam(4) = &H363US    'Char(03)Char(99)  'Gas Detection
                DigINParam(5) = &H363US    'Char(03)Char(99)  'Gas Detection
                DigINParam(6) = &H4363US   'Char(67)Char(99)  'Control Ramp Down                    **** just a guess ****
                DigINParam(7) = &H4363US   'Char(67)Char(99)  'Control Ramp Up                      **** just a guess ****
                DigINParam(8) = &H4363US   'Char(67)Char(99)  'Control Upper Safety Limit reached       **** just a guess ****
                DigINParam(9) = &H430DUS   'Char(67)Char(13)  'Control B4 Power                        **** just a guess ****
                DigINParam(10) = &H430EUS  'Char(67)Char(14)  'Control C4 Power                        **** just a guess ****
                DigINParam(11) = &H430CUS  'Char(67)Char(12)  'Control A4 Power                        **** just a guess ****
                ' Entries 12 to 43 all take &H4363, the same value as entries 6 to 8. Only entries
                ' 0 to 11, 15 and 16 carry a label.
                DigINParam(12) = &H4363US  'Char(67)Char(99)  '
                DigINParam(13) = &H4363US  'Char(67)Char(99)  '
                DigINParam(14) = &H4363US  'Char(67)Char(99)  '
                DigINParam(15) = &H4363US  'Char(67)Char(99)  'Control     Cmd Input 1
                DigINParam(16) = &H4363US  'Char(67)Char(99)  'Control     Cmd Input 2
                DigINParam(17) = &H4363US
                DigINParam(18) = &H4363US
                DigINParam(19) = &H4363US
                DigINParam(20) = &H4363US
                DigINParam(21) = &H4363US
                DigINParam(22) = &H4363US
                DigINParam(23) = &H4363US
                DigINParam(24) = &H4363US
                DigINParam(25) = &H4363US
                DigINParam(26) = &H4363US
                DigINParam(27) = &H4363US
                DigINParam(28) = &H4363US
                DigINParam(29) = &H4363US
                DigINParam(30) = &H4363US
                DigINParam(31) = &H4363US
                DigINParam(32) = &H4363US
                DigINParam(33) = &H4363US
                DigINParam(34) = &H4363US
                DigINParam(35) = &H4363US
                DigINParam(36) = &H4363US
                DigINParam(37) = &H4363US
                DigINParam(38) = &H4363US
                DigINParam(39) = &H4363US
                DigINParam(40) = &H4363US
                DigINParam(41) = &H4363US
                DigINParam(42) = &H4363US
                DigINParam(43) = &H4363US

                '========================
                'Prgramming the digital outputs with default controls
                '========================
                DigOUTParam(0) = 2US 'Command Multiplexer       Set the Digital input command multiplexer 
                DigOUTParam(1) = 0US 'Command Bit 
                DigOUTParam(2) = 1US 'Command Multiplexer       Set the Digital input command multiplexer 
                DigOUTParam(3) = 7US 'Command Bit 
                DigOUTParam(4) = 3US 'Command Multiplexer       Set the Digital input command multiplexer 
                DigOUTParam(5) = 6US 'Command Bit 
                DigOUTParam(6) = 5US 'Command Multiplexer       Set the Digital input command multiplexer 
                DigOUTParam(7) = 4US 'Command Bit 
                DigOUTParam(8) = 0US
                DigOUTParam(9) = 0US
                DigOUTParam(10) = 0US
                DigOUTParam(11) = 0US
                DigOUTParam(12) = 0US
                DigOUTParam(13) = 0US
                DigOUTParam(14) = 0US
                DigOUTParam(15) = 0US
                DigOUTParam(16) = 0US
                DigOUTParam(17) = 0US
                DigOUTParam(18) = 0US
                DigOUTParam(19) = 0US
                DigOUTParam(20) = 0US
                DigOUTParam(21) = 0US
                DigOUTParam(22) = 0US
                DigOUTParam(23) = 0US
                DigOUTParam(24) = 0US
                DigOUTParam(25) = 0US
                DigOUTParam(26) = 0US
                DigOUTParam(27) = 0US
                DigOUTParam(28) = 0US
                DigOUTParam(29) = 0US
                DigOUTParam(30) = 0US
                DigOUTParam(31) = 0US
                DigOUTParam(32) = 0US
                DigOUTParam(33) = 0US
                DigOUTParam(34) = 0US
                DigOUTParam(35) = 0US
                DigOUTParam(36) = 0US
                DigOUTParam(37) = 0US
                DigOUTParam(38) = 0US
                DigOUTParam(39) = 0US

                '========================
                'Prgramming the LED outputs with default controls
                '========================

                LEDParam(0) = 0US 'Mimic Relay 4 01 
                LEDParam(1) = 2US 'Mimic Relay 4 02 
                LEDParam(2) = 3US 'Mimic Relay 4 03 
                LEDParam(3) = 1US 'Mimic Relay 4 04 
                LEDParam(4) = 0US
                LEDParam(5) = 0US
                LEDParam(6) = 0US
                LEDParam(7) = 0US

                'Program Default E-Mail Addresses
                EMailAddress1a(0) = Asc("a") 'email address first half
                EMailAddress1a(1) = Asc("l") '
                EMailAddress1a(2) = Asc("e") '
                EMailAddress1a(3) = Asc("r") '
                EMailAddress1a(4) = Asc("t") '
                EMailAddress1a(5) = Asc("b") '
                EMailAddress1a(6) = Asc("o") '
                EMailAddress1a(7) = Asc("x") '
                EMailAddress1a(8) = Asc(" ") '
                EMailAddress1a(9) = Asc(" ") '
                EMailAddress1a(10) = Asc(" ") '
                EMailAddress1a(11) = Asc(" ") '
                EMailAddress1a(12) = Asc(" ") '
                EMailAddress1a(13) = Asc(" ") '
                EMailAddress1a(14) = Asc(" ") '
                EMailAddress1a(15) = Asc(" ") '
                EMailAddress1a(16) = Asc(" ") '
                EMailAddress1a(17) = Asc(" ") '
                EMailAddress1a(18) = Asc(" ") '
                EMailAddress1a(19) = Asc(" ") '
                EMailAddress1a(20) = Asc(" ") '

                ' Same 21-byte width as the first part, padded with spaces after the last
                ' character.
                EMailAddress1b(0) = Asc("h") 'email address second half
                EMailAddress1b(1) = Asc("o") '
                EMailAddress1b(2) = Asc("s") '
                EMailAddress1b(3) = Asc("t") '
                EMailAddress1b(4) = Asc(".") '
                EMailAddress1b(5) = Asc("e") '
                EMailAddress1b(6) = Asc("x") '
                EMailAddress1b(7) = Asc("a") '
                EMailAddress1b(8) = Asc("m") '
                EMailAddress1b(9) = Asc("p") '
                EMailAddress1b(10) = Asc("l") '
                EMailAddress1b(11) = Asc("e") '
                EMailAddress1b(12) = Asc(" ") '
                EMailAddress1b(13) = Asc(" ") '
                EMailAddress1b(14) = Asc(" ") '
                EMailAddress1b(15) = Asc(" ") '
                EMailAddress1b(16) = Asc(" ") '
                EMailAddress1b(17) = Asc(" ") '
                EMailAddress1b(18) = Asc(" ") '
                EMailAddress1b(19) = Asc(" ") '
                EMailAddress1b(20) = Asc(" ") '

                ' Use to override the default access point name of "virginmobile.uk"
                APNNameExtn(0) = Asc("-") '  apn name extension (not for general use).
                APNNameExtn(1) = Asc("-") '  apn name extension (not for general use).
                APNNameExtn(2) = Asc("-") '  apn name extension (not for general use).
                APNNameExtn(3) = Asc("-") '  apn name extension (not for general use).
                APNNameExtn(4) = Asc("-") '  apn name extension (not for general use).
                APNNameExtn(5) = Asc("-") '  apn name extension (not for general use).
                APNNameExtn(6) = Asc("-") '  apn name extension (not for general use).
                APNNameExtn(7) = Asc("-") '  apn name extension (not for general use).
                APNNameExtn(8) = Asc("-") '  apn name extension (not for general use).
                APNNameExtn(9) = Asc("-") '  apn name extension (not for general use).
                APNNameExtn(10) = Asc("-") '  apn name extension (not for general use).
                APNNameExtn(11) = Asc("-") '  apn name extension (not for general use).
                APNNameExtn(12) = Asc("-") '  apn name extension (not for general use).
                APNNameExtn(13) = Asc("-") '  apn name extension (not for general use).
                APNNameExtn(14) = Asc("-") '  apn name extension (not for general use).
                APNNameExtn(15) = Asc("-") '  apn name extension (not for general use).
            End If
        End Sub
    End Structure


    '=========================================================================================
    '===================== Parameters for the Sensors Used in Control ========================
    '=========================================================================================

    Public Structure Snd01PrmStrctrDK470
        'Parameters specifying the Sensors used for Loop Control
        Dim BlockInitMark As UInt16 'Number inserted in Config Data to indicate that it has been written to
        ''' <summary>
        ''' Holds two complete sensor definitions, 0 and 1. Each has a type word, four limits, a
        ''' 32-entry table and three text fields.
        ''' </summary>
        Dim BlockChckSum As UInt16  'Check sum for this block of data
        'Controlling sensor 1 parameters
        Dim Snd0TypParam As UInt16    'Sensor 0 type definition
        ''' <summary>
        ''' Limits are signed 16-bit values, range -32768 to 32767, unlike the unsigned type word
        ''' above them.
        ''' </summary>
        Dim Snd0LowAlrmLim As Int16   'Sensor 0 Low Alarm Limit
        Dim Snd0LowWarnLim As Int16   'Sensor 0 Low Action Limit
        Dim Snd0HighAlrmLim As Int16  'Sensor 0 High Alrm Limit
        Dim Snd0HighWarnLim As Int16  'Sensor 0 High Action Limit
        Dim Snd0Table() As Int16 'Linearisation Table for Sensor 0
        Dim Snd0NameStr() As Byte 'Byte array holding the name of the Sensor (16 char string)
        Dim Snd0LowAlrmStr() As Byte  'Byte array holding the Low Alarm text string
        Dim Snd0HighAlrmStr() As Byte 'Byte array holding the High Alarm text string

        'Controlling sensor 2 parameters
        Dim Snd1TypParam As UInt16    'Sensor 1 type definition
        Dim Snd1LowAlrmLim As Int16   'Sensor 1 Low Alarm Limit
        Dim Snd1LowWarnLim As Int16   'Sensor 1 Low Action Limit
        Dim Snd1HighAlrmLim As Int16  'Sensor 1 High Alrm Limit
        Dim Snd1HighWarnLim As Int16  'Sensor 1 High Action Limit
        Dim Snd1Table() As Int16 'Linearisation Table for Sensor 1
        Dim Snd1NameStr() As Byte  'Byte array holding the name of the Sensor (16 char string)
        Dim Snd1LowAlrmStr() As Byte  'Byte array holding the Low Alarm text string
        Dim Snd1HighAlrmStr() As Byte  'Byte array holding the High Alarm text string

        ''' <summary>
        ''' Follows the same pattern as the digital IO block. Arrays are sized on every call, and
        ''' the type word and limits stay 0 unless DefParam is True.
        ''' </summary>
        Sub New(DefParam As Boolean)
            BlockInitMark = &HAAAAUS
            BlockChckSum = 0
            Snd0TypParam = 0US
            Snd0LowAlrmLim = 0S
            Snd0LowWarnLim = 0S
            Snd0HighAlrmLim = 0S
            Snd0HighWarnLim = 0S
            ' Each table holds 32 Int16 entries, each name 16 bytes and each alarm string 18
            ' bytes. These sizes match the 16 and 18 character maxima given in the text comments.
            ReDim Snd0Table(31)
            ReDim Snd0NameStr(15)
            ReDim Snd0LowAlrmStr(17)
            ReDim Snd0HighAlrmStr(17)

            Snd1TypParam = 0US
            Snd1LowAlrmLim = 0S
            Snd1LowWarnLim = 0S
            Snd1HighAlrmLim = 0S
            Snd1HighWarnLim = 0S
            ReDim Snd1Table(31)
            ReDim Snd1NameStr(15)
            ReDim Snd1LowAlrmStr(17)
            ReDim Snd1HighAlrmStr(17)

            ' Everything below overwrites the zeroes set above. Positions that are not written
            ' keep 0.
            If DefParam = True Then

                'Program Sensor 1 Settings - FOR CO
                Snd0TypParam = &H3201US  'Use high 4 bits for sensor type and remainder as control ref 
                ' Low alarm 5 sits below low warning 10, so a falling reading reaches the warning
                ' limit first. The high pair for this sensor stays 0.
                Snd0LowAlrmLim = 5S
                Snd0LowWarnLim = 10S
                Snd0HighAlrmLim = 0S
                Snd0HighWarnLim = 0S

                'Linearization table needed for PT100 resistance thermometer
                Snd0Table(0) = 10
                Snd0Table(1) = 0
                Snd0Table(2) = 62
                Snd0Table(3) = 20
                Snd0Table(4) = 111
                Snd0Table(5) = 40
                Snd0Table(6) = 156
                Snd0Table(7) = 60
                Snd0Table(8) = 156
                Snd0Table(9) = 60
                Snd0Table(10) = 156     'This is the default value
                Snd0Table(11) = 60
                Snd0Table(12) = 156
                Snd0Table(13) = 60
                Snd0Table(14) = 156
                Snd0Table(15) = 60
                Snd0Table(16) = 156
                Snd0Table(17) = 60
                Snd0Table(18) = 156
                Snd0Table(19) = 60
                Snd0Table(20) = 156
                Snd0Table(21) = 60
                Snd0Table(22) = 156
                Snd0Table(23) = 60
                Snd0Table(24) = 156
                Snd0Table(25) = 60
                Snd0Table(26) = 156
                Snd0Table(27) = 60
                Snd0Table(28) = 156
                Snd0Table(29) = 60
                Snd0Table(30) = 156     'This is the default value
                Snd0Table(31) = 60

                'Program Sensor 1 alarm text messages 
                Snd0NameStr(0) = Asc(" ")   '  "  OIL PRESSURE  " Max 16 character string
                Snd0NameStr(1) = Asc(" ")   '
                Snd0NameStr(2) = Asc("O")   '
                Snd0NameStr(3) = Asc("I")   '
                Snd0NameStr(4) = Asc("L")   '
                Snd0NameStr(5) = Asc(" ")   '
                Snd0NameStr(6) = Asc("P")   '
                Snd0NameStr(7) = Asc("R")   '
                Snd0NameStr(8) = Asc("E")   '
                Snd0NameStr(9) = Asc("S")   '
                Snd0NameStr(10) = Asc("S")   '
                Snd0NameStr(11) = Asc("U")   '
                Snd0NameStr(12) = Asc("R")   '
                Snd0NameStr(13) = Asc("E")   '
                Snd0NameStr(14) = Asc(" ")   '
                Snd0NameStr(15) = Asc(" ")   '

                ' Exactly 18 bytes. The text is padded with a space at each end to fill the width.
                Snd0LowAlrmStr(0) = Asc(" ")   '  " LOW OIL PRESSURE " Max 18 character string
                Snd0LowAlrmStr(1) = Asc("L")   '
                Snd0LowAlrmStr(2) = Asc("O")   '
                Snd0LowAlrmStr(3) = Asc("W")   '
                Snd0LowAlrmStr(4) = Asc(" ")   '
                Snd0LowAlrmStr(5) = Asc("O")   '
                Snd0LowAlrmStr(6) = Asc("I")   '
                Snd0LowAlrmStr(7) = Asc("L")   '
                Snd0LowAlrmStr(8) = Asc(" ")   '
                Snd0LowAlrmStr(9) = Asc("P")   '
                Snd0LowAlrmStr(10) = Asc("R")   '
                Snd0LowAlrmStr(11) = Asc("E")   '
                Snd0LowAlrmStr(12) = Asc("S")   '
                Snd0LowAlrmStr(13) = Asc("S")   '
                Snd0LowAlrmStr(14) = Asc("U")   '
                Snd0LowAlrmStr(15) = Asc("R")   '
                Snd0LowAlrmStr(16) = Asc("E")   '
                Snd0LowAlrmStr(17) = Asc(" ")   '

                ' This string starts with a letter and ends with one space. It still fills all 18
                ' positions, like the low alarm text.
                Snd0HighAlrmStr(0) = Asc("H")   ''   "HIGH OIL PRESSURE " Max 18 character string
                Snd0HighAlrmStr(1) = Asc("I")   ''
                Snd0HighAlrmStr(2) = Asc("G")   ''
                Snd0HighAlrmStr(3) = Asc("H")   ''
                Snd0HighAlrmStr(4) = Asc(" ")   ''
                Snd0HighAlrmStr(5) = Asc("O")   ''
                Snd0HighAlrmStr(6) = Asc("I")   ''
                Snd0HighAlrmStr(7) = Asc("L")   ''
                Snd0HighAlrmStr(8) = Asc(" ")   ''
                Snd0HighAlrmStr(9) = Asc("P")   ''
                Snd0HighAlrmStr(10) = Asc("R")   ''
                Snd0HighAlrmStr(11) = Asc("E")   ''
                Snd0HighAlrmStr(12) = Asc("S")   ''
                Snd0HighAlrmStr(13) = Asc("S")   ''
                Snd0HighAlrmStr(14) = Asc("U")   ''
                Snd0HighAlrmStr(15) = Asc("R")   ''
                Snd0HighAlrmStr(16) = Asc("E")   ''
                Snd0HighAlrmStr(17) = Asc(" ")   ''


                'Program Sensor 2 Settings - FOR Temperature
                Snd1TypParam = &HC003US  'Use high 4 bits for sensor type and remainder as control ref
                Snd1LowAlrmLim = 0S
                Snd1LowWarnLim = 0S
                ' High warning 950 sits 30 below high alarm 980, so a rising reading reaches the
                ' warning limit first. The low pair for this sensor stays 0.
                Snd1HighAlrmLim = 980S
                Snd1HighWarnLim = 950S

                'Linearization table needed for Thermocoupling
                Snd1Table(0) = 38
                Snd1Table(1) = 1000
                Snd1Table(2) = 51
                Snd1Table(3) = 900
                Snd1Table(4) = 134
                Snd1Table(5) = 600
                Snd1Table(6) = 322
                Snd1Table(7) = 390
                Snd1Table(8) = 650
                Snd1Table(9) = 200
                Snd1Table(10) = 1075   'This is the default value
                Snd1Table(11) = 110
                Snd1Table(12) = 1075
                Snd1Table(13) = 110
                Snd1Table(14) = 1075
                Snd1Table(15) = 110
                Snd1Table(16) = 1075
                Snd1Table(17) = 110
                Snd1Table(18) = 1075
                Snd1Table(19) = 110
                Snd1Table(20) = 1075
                Snd1Table(21) = 110
                Snd1Table(22) = 1075
                Snd1Table(23) = 110
                Snd1Table(24) = 1075
                Snd1Table(25) = 110
                Snd1Table(26) = 1075
                Snd1Table(27) = 110
                Snd1Table(28) = 1075
                Snd1Table(29) = 110
                Snd1Table(30) = 1075   'This is the default value
                Snd1Table(31) = 110


                'Program Sensor 2  Alarm text messsages
                Snd1NameStr(0) = Asc(" ")   '  "   ENGINE TEMP  " Max 16 character string
                Snd1NameStr(1) = Asc(" ")   '
                Snd1NameStr(2) = Asc(" ")   '
                Snd1NameStr(3) = Asc("E")   '
                Snd1NameStr(4) = Asc("N")   '
                Snd1NameStr(5) = Asc("G")   '
                Snd1NameStr(6) = Asc("I")   '
                Snd1NameStr(7) = Asc("N")   '
                Snd1NameStr(8) = Asc("E")   '
                Snd1NameStr(9) = Asc(" ")   '
                Snd1NameStr(10) = Asc("T")   '
                Snd1NameStr(11) = Asc("E")   '
                Snd1NameStr(12) = Asc("M")   '
                Snd1NameStr(13) = Asc("P")   '
                Snd1NameStr(14) = Asc(" ")   '
                Snd1NameStr(15) = Asc(" ")   '

                Snd1LowAlrmStr(0) = Asc(" ")   ' "  LOW ENGINE TEMP " Max 18 character string
                Snd1LowAlrmStr(1) = Asc(" ")   '
                Snd1LowAlrmStr(2) = Asc("L")   '
                Snd1LowAlrmStr(3) = Asc("O")   '
                Snd1LowAlrmStr(4) = Asc("W")   '
                Snd1LowAlrmStr(5) = Asc(" ")   '
                Snd1LowAlrmStr(6) = Asc("E")   '
                Snd1LowAlrmStr(7) = Asc("N")   '
                Snd1LowAlrmStr(8) = Asc("G")   '
                Snd1LowAlrmStr(9) = Asc("I")   '
                Snd1LowAlrmStr(10) = Asc("N")   '
                Snd1LowAlrmStr(11) = Asc("E")   '
                Snd1LowAlrmStr(12) = Asc(" ")   '
                Snd1LowAlrmStr(13) = Asc("T")   '
                Snd1LowAlrmStr(14) = Asc("E")   '
                Snd1LowAlrmStr(15) = Asc("M")   '
                Snd1LowAlrmStr(16) = Asc("P")   '
                Snd1LowAlrmStr(17) = Asc(" ")   '

                Snd1HighAlrmStr(0) = Asc(" ")   ' " HIGH ENGINE TEMP " Max 18 character string
                Snd1HighAlrmStr(1) = Asc("H")   '
                Snd1HighAlrmStr(2) = Asc("I")   '
                Snd1HighAlrmStr(3) = Asc("G")   '
                Snd1HighAlrmStr(4) = Asc("H")   '
                Snd1HighAlrmStr(5) = Asc(" ")   '
                Snd1HighAlrmStr(6) = Asc("E")   '
                Snd1HighAlrmStr(7) = Asc("N")   '
                Snd1HighAlrmStr(8) = Asc("G")   '
                Snd1HighAlrmStr(9) = Asc("I")   '
                Snd1HighAlrmStr(10) = Asc("N")   '
                Snd1HighAlrmStr(11) = Asc("E")   '
                Snd1HighAlrmStr(12) = Asc(" ")   '
                Snd1HighAlrmStr(13) = Asc("T")   '
                Snd1HighAlrmStr(14) = Asc("E")   '
                Snd1HighAlrmStr(15) = Asc("M")   '
                Snd1HighAlrmStr(16) = Asc("P")   '
                Snd1HighAlrmStr(17) = Asc(" ")   '

            End If
        End Sub
    End Structure

    ''' <summary>
    ''' Declares the same fields in the same order, and sets the same defaults, as
    ''' Snd01PrmStrctrDK470. A default changed in one structure is not picked up by the other, so
    ''' both must be edited together.
    ''' </summary>
    Public Structure Snd01PrmStrctr 'Added Fields for D9000D Upgrades
        'Parameters specifying the Sensors used for Loop Control 
        ' Parameters for Channel 1 Control ========================================================
        Dim BlockInitMark As UInt16 'Number inserted in Config Data to indicate that it has been written to
        Dim BlockChckSum As UInt16  'Check sum for this block of data
        'Controlling sensor 1 parameters
        Dim Snd0TypParam As UInt16  'Sensor 0 type definition
        Dim Snd0LowAlrmLim As Int16  'Sensor 0 Low Alarm Limit
        Dim Snd0LowWarnLim As Int16  'Sensor 0 Low Action Limit
        Dim Snd0HighAlrmLim As Int16  'Sensor 0 High Alrm Limit
        Dim Snd0HighWarnLim As Int16  'Sensor 0 High Action Limit
        Dim Snd0Table() As Int16  'Linearisation Table for Sensor 0
        Dim Snd0NameStr() As Byte  'Byte array holding the name of the Sensor (16 char string)
        Dim Snd0LowAlrmStr() As Byte   'Byte array holding the Low Alarm text string
        Dim Snd0HighAlrmStr() As Byte  'Byte array holding the High Alarm text string

        'Controlling sensor 2 parameters
        Dim Snd1TypParam As UInt16    'Sensor 1 type definition
        Dim Snd1LowAlrmLim As Int16   'Sensor 1 Low Alarm Limit
        Dim Snd1LowWarnLim As Int16   'Sensor 1 Low Action Limit
        Dim Snd1HighAlrmLim As Int16  'Sensor 1 High Alrm Limit
        Dim Snd1HighWarnLim As Int16  'Sensor 1 High Action Limit
        Dim Snd1Table() As Int16  'Linearisation Table for Sensor 1
        Dim Snd1NameStr() As Byte   'Byte array holding the name of the Sensor (16 char string)
        Dim Snd1LowAlrmStr() As Byte  'Byte array holding the Low Alarm text string
        Dim Snd1HighAlrmStr() As Byte  'Byte array holding the High Alarm text string

        ''' <summary>
        ''' Sizes and zeroes the fields exactly as Snd01PrmStrctrDK470 does, so a False argument
        ''' yields a correctly sized but blank block.
        ''' </summary>
        Sub New(DefParam As Boolean)
            BlockInitMark = &HAAAAUS
            BlockChckSum = 0
            Snd0TypParam = 0US
            Snd0LowAlrmLim = 0S
            Snd0LowWarnLim = 0S
            Snd0HighAlrmLim = 0S
            Snd0HighWarnLim = 0S
            ReDim Snd0Table(31)
            ReDim Snd0NameStr(15)
            ReDim Snd0LowAlrmStr(17)
            ReDim Snd0HighAlrmStr(17)

            Snd1TypParam = 0US
            Snd1LowAlrmLim = 0S
            Snd1LowWarnLim = 0S
            Snd1HighAlrmLim = 0S
            Snd1HighWarnLim = 0S
            ReDim Snd1Table(31)
            ReDim Snd1NameStr(15)
            ReDim Snd1LowAlrmStr(17)
            ReDim Snd1HighAlrmStr(17)

            ' Everything below overwrites the zeroes set above. Positions that are not written
            ' keep 0.
            If DefParam = True Then

                'Program Sensor 1 Settings - FOR CO
                Snd0TypParam = &H3201US  'Use high 4 bits for sensor type and remainder as control ref 
                Snd0LowAlrmLim = 5S
                Snd0LowWarnLim = 10S
                Snd0HighAlrmLim = 0S
                Snd0HighWarnLim = 0S

                'Linearization table needed for PT100 resistance thermometer
                Snd0Table(0) = 10
                Snd0Table(1) = 0
                Snd0Table(2) = 62
                Snd0Table(3) = 20
                Snd0Table(4) = 111
                Snd0Table(5) = 40
                Snd0Table(6) = 156
                Snd0Table(7) = 60
                Snd0Table(8) = 156
                Snd0Table(9) = 60
                Snd0Table(10) = 156     'This is the default value
                Snd0Table(11) = 60
                Snd0Table(12) = 156
                Snd0Table(13) = 60
                Snd0Table(14) = 156
                Snd0Table(15) = 60
                Snd0Table(16) = 156
                Snd0Table(17) = 60
                Snd0Table(18) = 156
                Snd0Table(19) = 60
                Snd0Table(20) = 156
                Snd0Table(21) = 60
                Snd0Table(22) = 156
                Snd0Table(23) = 60
                Snd0Table(24) = 156
                Snd0Table(25) = 60
                Snd0Table(26) = 156
                Snd0Table(27) = 60
                Snd0Table(28) = 156
                Snd0Table(29) = 60
                Snd0Table(30) = 156     'This is the default value
                Snd0Table(31) = 60

                'Program Sensor 1 alarm text messages 
                Snd0NameStr(0) = Asc(" ")   '  "  OIL PRESSURE  " Max 16 character string
                Snd0NameStr(1) = Asc(" ")   '
                Snd0NameStr(2) = Asc("O")   '
                Snd0NameStr(3) = Asc("I")   '
                Snd0NameStr(4) = Asc("L")   '
                Snd0NameStr(5) = Asc(" ")   '
                Snd0NameStr(6) = Asc("P")   '
                Snd0NameStr(7) = Asc("R")   '
                Snd0NameStr(8) = Asc("E")   '
                Snd0NameStr(9) = Asc("S")   '
                Snd0NameStr(10) = Asc("S")   '
                Snd0NameStr(11) = Asc("U")   '
                Snd0NameStr(12) = Asc("R")   '
                Snd0NameStr(13) = Asc("E")   '
                Snd0NameStr(14) = Asc(" ")   '
                Snd0NameStr(15) = Asc(" ")   '

                Snd0LowAlrmStr(0) = Asc(" ")   '  " LOW OIL PRESSURE " Max 18 character string
                Snd0LowAlrmStr(1) = Asc("L")   '
                Snd0LowAlrmStr(2) = Asc("O")   '
                Snd0LowAlrmStr(3) = Asc("W")   '
                Snd0LowAlrmStr(4) = Asc(" ")   '
                Snd0LowAlrmStr(5) = Asc("O")   '
                Snd0LowAlrmStr(6) = Asc("I")   '
                Snd0LowAlrmStr(7) = Asc("L")   '
                Snd0LowAlrmStr(8) = Asc(" ")   '
                Snd0LowAlrmStr(9) = Asc("P")   '
                Snd0LowAlrmStr(10) = Asc("R")   '
                Snd0LowAlrmStr(11) = Asc("E")   '
                Snd0LowAlrmStr(12) = Asc("S")   '
                Snd0LowAlrmStr(13) = Asc("S")   '
                Snd0LowAlrmStr(14) = Asc("U")   '
                Snd0LowAlrmStr(15) = Asc("R")   '
                Snd0LowAlrmStr(16) = Asc("E")   '
                Snd0LowAlrmStr(17) = Asc(" ")   '

                Snd0HighAlrmStr(0) = Asc("H")   ''   "HIGH OIL PRESSURE " Max 18 character string
                Snd0HighAlrmStr(1) = Asc("I")   ''
                Snd0HighAlrmStr(2) = Asc("G")   ''
                Snd0HighAlrmStr(3) = Asc("H")   ''
                Snd0HighAlrmStr(4) = Asc(" ")   ''
                Snd0HighAlrmStr(5) = Asc("O")   ''
                Snd0HighAlrmStr(6) = Asc("I")   ''
                Snd0HighAlrmStr(7) = Asc("L")   ''
                Snd0HighAlrmStr(8) = Asc(" ")   ''
                Snd0HighAlrmStr(9) = Asc("P")   ''
                Snd0HighAlrmStr(10) = Asc("R")   ''
                Snd0HighAlrmStr(11) = Asc("E")   ''
                Snd0HighAlrmStr(12) = Asc("S")   ''
                Snd0HighAlrmStr(13) = Asc("S")   ''
                Snd0HighAlrmStr(14) = Asc("U")   ''
                Snd0HighAlrmStr(15) = Asc("R")   ''
                Snd0HighAlrmStr(16) = Asc("E")   ''
                Snd0HighAlrmStr(17) = Asc(" ")   ''


                'Program Sensor 2 Settings - FOR Temperature
                Snd1TypParam = &HC003US  'Use high 4 bits for sensor type and remainder as control ref
                Snd1LowAlrmLim = 0S
                Snd1LowWarnLim = 0S
                Snd1HighAlrmLim = 980S
                Snd1HighWarnLim = 950S

                'Linearization table needed for Thermocoupling
                Snd1Table(0) = 38
                Snd1Table(1) = 1000
                Snd1Table(2) = 51
                Snd1Table(3) = 900
                Snd1Table(4) = 134
                Snd1Table(5) = 600
                Snd1Table(6) = 322
                Snd1Table(7) = 390
                Snd1Table(8) = 650
                Snd1Table(9) = 200
                Snd1Table(10) = 1075   'This is the default value
                Snd1Table(11) = 110
                Snd1Table(12) = 1075
                Snd1Table(13) = 110
                Snd1Table(14) = 1075
                Snd1Table(15) = 110
                Snd1Table(16) = 1075
                Snd1Table(17) = 110
                Snd1Table(18) = 1075
                Snd1Table(19) = 110
                Snd1Table(20) = 1075
                Snd1Table(21) = 110
                Snd1Table(22) = 1075
                Snd1Table(23) = 110
                Snd1Table(24) = 1075
                Snd1Table(25) = 110
                Snd1Table(26) = 1075
                Snd1Table(27) = 110
                Snd1Table(28) = 1075
                Snd1Table(29) = 110
                Snd1Table(30) = 1075   'This is the default value
                Snd1Table(31) = 110


                'Program Sensor 2  Alarm text messsages
                Snd1NameStr(0) = Asc(" ")   '  "   ENGINE TEMP  " Max 16 character string
                Snd1NameStr(1) = Asc(" ")   '
                Snd1NameStr(2) = Asc(" ")   '
                Snd1NameStr(3) = Asc("E")   '
                Snd1NameStr(4) = Asc("N")   '
                Snd1NameStr(5) = Asc("G")   '
                Snd1NameStr(6) = Asc("I")   '
                Snd1NameStr(7) = Asc("N")   '
                Snd1NameStr(8) = Asc("E")   '
                Snd1NameStr(9) = Asc(" ")   '
                Snd1NameStr(10) = Asc("T")   '
                Snd1NameStr(11) = Asc("E")   '
                Snd1NameStr(12) = Asc("M")   '
                Snd1NameStr(13) = Asc("P")   '
                Snd1NameStr(14) = Asc(" ")   '
                Snd1NameStr(15) = Asc(" ")   '

                Snd1LowAlrmStr(0) = Asc(" ")   ' "  LOW ENGINE TEMP " Max 18 character string
                Snd1LowAlrmStr(1) = Asc(" ")   '
                Snd1LowAlrmStr(2) = Asc("L")   '
                Snd1LowAlrmStr(3) = Asc("O")   '
                Snd1LowAlrmStr(4) = Asc("W")   '
                Snd1LowAlrmStr(5) = Asc(" ")   '
                Snd1LowAlrmStr(6) = Asc("E")   '
                Snd1LowAlrmStr(7) = Asc("N")   '
                Snd1LowAlrmStr(8) = Asc("G")   '
                Snd1LowAlrmStr(9) = Asc("I")   '
                Snd1LowAlrmStr(10) = Asc("N")   '
                Snd1LowAlrmStr(11) = Asc("E")   '
                Snd1LowAlrmStr(12) = Asc(" ")   '
                Snd1LowAlrmStr(13) = Asc("T")   '
                Snd1LowAlrmStr(14) = Asc("E")   '
                Snd1LowAlrmStr(15) = Asc("M")   '
                Snd1LowAlrmStr(16) = Asc("P")   '
                Snd1LowAlrmStr(17) = Asc(" ")   '

                Snd1HighAlrmStr(0) = Asc(" ")   ' " HIGH ENGINE TEMP " Max 18 character string
                Snd1HighAlrmStr(1) = Asc("H")   '
                Snd1HighAlrmStr(2) = Asc("I")   '
                Snd1HighAlrmStr(3) = Asc("G")   '
                Snd1HighAlrmStr(4) = Asc("H")   '
                Snd1HighAlrmStr(5) = Asc(" ")   '
                Snd1HighAlrmStr(6) = Asc("E")   '
                Snd1HighAlrmStr(7) = Asc("N")   '
                Snd1HighAlrmStr(8) = Asc("G")   '
                Snd1HighAlrmStr(9) = Asc("I")   '
                Snd1HighAlrmStr(10) = Asc("N")   '
                Snd1HighAlrmStr(11) = Asc("E")   '
                Snd1HighAlrmStr(12) = Asc(" ")   '
                Snd1HighAlrmStr(13) = Asc("T")   '
                Snd1HighAlrmStr(14) = Asc("E")   '
                Snd1HighAlrmStr(15) = Asc("M")   '
                Snd1HighAlrmStr(16) = Asc("P")   '
                Snd1HighAlrmStr(17) = Asc(" ")   '

            End If
        End Sub
    End Structure

    'Extended Sensor Channel Settings
    Partial Public Structure Snd23PrmStrctr
        'Parameters specifying the Sensors used for Loop Control
        ' Parameters for Channel 2 Control ========================================================
        Dim BlockInitMark As UInt16 'Number inserted in Config Data to indicate that it has been written to
        ''' <summary>
        ''' Uses the same field layout as sensors 0 and 1, renamed for sensors 2 and 3. Until
        ''' something ReDims them, the array fields here are Nothing.
        ''' </summary>
        Dim BlockChckSum As UInt16  'Check sum for this block of data
        'Controlling sensor 3 parameters
        Dim Snd2TypParam As UInt16  'Sensor 2 type definition
        Dim Snd2LowAlrmLim As Int16  'Sensor 2 Low Alarm Limit
        Dim Snd2LowWarnLim As Int16  'Sensor 2 Low Action Limit
        Dim Snd2HighAlrmLim As Int16  'Sensor 2 High Alrm Limit
        Dim Snd2HighWarnLim As Int16  'Sensor 2 High Action Limit
        Dim Snd2Table() As Int16  'Linearisation Table for Sensor 2
        Dim Snd2NameStr() As Byte  'Byte array holding the name of the Sensor (16 char string)
        Dim Snd2LowAlrmStr() As Byte   'Byte array holding the Low Alarm text string
        Dim Snd2HighAlrmStr() As Byte  'Byte array holding the High Alarm text string
        'Controlling sensor 4 parameters
        Dim Snd3TypParam As UInt16    'Sensor 3 type definition
        Dim Snd3LowAlrmLim As Int16   'Sensor 3 Low Alarm Limit
        Dim Snd3LowWarnLim As Int16   'Sensor 3 Low Action Limit
        Dim Snd3HighAlrmLim As Int16  'Sensor 3 High Alrm Limit
        Dim Snd3HighWarnLim As Int16  'Sensor 3 High Action Limit
        Dim Snd3Table() As Int16  'Linearisation Table for Sensor 3
        Dim Snd3NameStr() As Byte   'Byte array holding the name of the Sensor (16 char string)
        Dim Snd3LowAlrmStr() As Byte  'Byte array holding the Low Alarm text string
        Dim Snd3HighAlrmStr() As Byte  'Byte array holding the High Alarm text string
        'Space Provided for Extension of Analog Inputs
    End Structure

End Class
End Namespace
