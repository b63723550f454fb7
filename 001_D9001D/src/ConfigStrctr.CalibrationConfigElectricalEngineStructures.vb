Namespace D9001D
Partial Public Class ConfigStrctr

  ''' <summary>
  ''' Calibration block. A Structure is copied by value, but its array fields are references. A copy
  ''' therefore shares the same DRegParam, SRegParam and BitParam arrays, so an element changed
  ''' through one copy shows in the other.
  ''' </summary>
  Public Structure CalibCoeffsStrctr

    Public BlockInitMark As UInt16
    Public BlockChckSum As UInt16

    Public DRegParam() As UInt32
    Public SRegParam() As UInt16
    Public BitParam() As UInt16

    ''' <summary>
    ''' Structures cannot declare a parameterless Sub New, so this constructor takes a flag. A plain
    ''' Dim or New CalibCoeffsStrctr() skips it, which leaves every array Nothing and BlockInitMark
    ''' zero. Construct with New(True) or New(False) to get sized arrays.
    ''' </summary>
    Public Sub New(ByVal DefParam As Boolean)
      ' The mark is set whether or not defaults are requested, so a zero-filled block still
      ' carries it.
      BlockInitMark = &HAAAA
      ' The checksum starts at zero, and this constructor never computes it from the contents.
      BlockChckSum = 0
      ' ReDim takes upper bounds, not counts. DRegParam gets 8 elements (0-7), SRegParam 102
      ' (0-101) and BitParam 8. This runs before the DefParam test, so a block built with False
      ' still has its full length, all zeros.
      ReDim DRegParam(7)
      ReDim SRegParam(101)
      ReDim BitParam(7)

      ' Only the listed indices are set. Every other element keeps the zero from ReDim, so
      ' SRegParam 14-31 and 35-101 stay 0.
      If (DefParam) Then

        ' 4294967295 is UInt32.MaxValue, the largest value this element can hold. A larger literal
        ' would not convert to UInt32.
        DRegParam(0) = 4294967295 'maximum value for the first eco period of conbustion phase  (stands 6 minutes at the serial port for the control software which is responsible to initialize the instrument) 


        SRegParam(0) = 2720        ' RS voltage max 1 W-wheel       
        SRegParam(1) = 2720        ' RS voltage max 1 B-blower       
        SRegParam(2) = 2720        ' RS voltage max 1 C-conbustion      
        SRegParam(3) = 2720       ' RS voltage max 1 G-generator     
        SRegParam(4) = 2720       ' RS voltage max 1 E-extra      
        SRegParam(5) = 2720        ' RS voltage max 1 L-lighting       
        SRegParam(6) = 2512     '  RS voltage nom 1 W-wheell        
        SRegParam(7) = 2512        ' RS voltage nom 1 B-blower
        SRegParam(8) = 2512        '  RS voltage nom 1 C-conbustion
        SRegParam(9) = 2512        ' RS voltage nom 1 G-generator
        SRegParam(10) = 2512       ' RS voltage nom 1 E-extra
        SRegParam(11) = 2512       ' RS voltage nom 1 L-lighting
        SRegParam(12) = 5354     ' battery voltage max
        SRegParam(13) = 5800     ' battery voltage nom
        ' 65533 is close to the UInt16 limit of 65535. These elements are unsigned 16-bit words,
        ' so anything above that limit will not fit.
        SRegParam(32) = 65533    ' HR-B coeff A
        SRegParam(33) = 55040    ' HR-B coeff B
        SRegParam(34) = 2        ' HR-B shift
        BitParam(0) = 0

      End If

    End Sub
  End Structure

  ''' <summary>
  ''' Configuration block. Each text field is a fixed array of 21 bytes (ReDim ...(20)), and the
  ''' defaults below write all 21 positions.
  ''' </summary>
  Public Structure CnfPrmStrctr

    Public BlockInitMark As UInt16
    Public BlockChckSum As UInt16

    Public DRegParam() As UInt32
    Public SRegParam() As UInt16
    Public WRegParam() As UInt16

    Public RbwSrvrAddr1() As Byte
    Public RbwSrvrAddr2() As Byte
    Public SRegParamRmdr() As UInt16
    Public GSMSimCardPIN As UInt16
    Public BitParam() As UInt16
    Public SNTPAddr1() As Byte
    Public SNTPAddr2() As Byte

    Public Sub New(ByVal DefParam As Boolean)
      BlockInitMark = &HAAAA
      BlockChckSum = 0

      ' WRegParam (11 words), DRegParam, SRegParamRmdr (21 words) and GSMSimCardPIN are never
      ' assigned below. They stay zero even when DefParam is True.
      ReDim WRegParam(10)
      ReDim DRegParam(7)
      ReDim SRegParam(59)
      ReDim RbwSrvrAddr1(20)
      ReDim RbwSrvrAddr2(20)
      ReDim SRegParamRmdr(20)
      ReDim BitParam(7)
      ReDim SNTPAddr1(20)
      ReDim SNTPAddr2(20)

      If (DefParam) Then

        SRegParam(0) = 39        'WiFi channel
        SRegParam(1) = 0         'Permanent GPRS connection
        SRegParam(2) = 0         'Storage period
        SRegParam(3) = 0         ' DHCP
        SRegParam(4) = 12         ' GMT
        SRegParam(5) = 60        'Conbustion warmup duration
        SRegParam(6) = 0         'GSM operator 1
        SRegParam(7) = 0         'GSM operator 2
        SRegParam(8) = 0         'GSM operator 3
        SRegParam(9) = 0         'GSM operator 4
        SRegParam(10) = 6       'WiFi IP port
        SRegParam(11) = 0
        SRegParam(12) = 5        ' External Modem server 4
        SRegParam(13) = 1        ' External Modem server 3
        SRegParam(14) = 2        ' External Modem server 2
        SRegParam(15) = 0       'External Modem server 1
        SRegParam(16) = 117     ' Internet protocol
        SRegParam(17) = 8     '    Storage period MMSB
        SRegParam(18) = 0      '   GSM injection mode
        SRegParam(19) = 0      '   Minutes from storage to inject for GSM mode
        SRegParam(20) = 0      '   Smart meter firmware type
        SRegParam(21) = 0
        SRegParam(22) = 1      '   Smart meter Wifi channel
        SRegParam(23) = 30     '   CO boiler minimal temperature enabling unloader feeding
        SRegParam(24) = 30      '  CO boiler minimal temperature enabling scrap feeding
        SRegParam(25) = 20    '    System slave ID
        SRegParam(26) = 80   '    ATM minimum pressure for ATM modbus slave ID =7
        SRegParam(27) = 20  '     ATM minimum pressure for ATM modbus slave ID =6
        SRegParam(28) = 80      '  ATM minimum pressure for ATM modbus slave ID =5
        SRegParam(29) = 1       '  Number of ISM devices on the bus with modbus slave ID in the range 1-99
        SRegParam(30) = 0
        SRegParam(31) = 0
        SRegParam(32) = 0
        SRegParam(33) = 0
        SRegParam(34) = 0
        SRegParam(35) = 0
        SRegParam(36) = 0
        SRegParam(37) = 0
        SRegParam(38) = 0
        SRegParam(39) = 0
        ' Indices 41 and 42 are skipped and keep their ReDim zero, while 43 is set to zero
        ' explicitly. Each value is placed by index, so the gap does not shift the later entries.
        SRegParam(40) = 3
        '  Memory gap for extra parameters
        SRegParam(43) = 0
        SRegParam(44) = 3      '  Exhaust fan physical address on the Modbus RS485 bus
        SRegParam(45) = 90     '  Smart Meter CO30 minimal temperature
        SRegParam(46) = 90      ' Smart Meter Tmax
        SRegParam(47) = 0
        SRegParam(48) = 0
        SRegParam(49) = 0
        SRegParam(50) = 0
        SRegParam(51) = 25
        SRegParam(52) = 80
        SRegParam(53) = 502
        SRegParam(54) = 25
        SRegParam(55) = 30    '  Time constant for Tmin for the firing cycle algorithm
        SRegParam(56) = 0
        SRegParam(57) = 60      ' Device boom time (small value for debugging purposes)       
        SRegParam(58) = 0
        SRegParam(59) = 0
        ' The address bytes are set one element at a time. Every position from 0 to 20 is written,
        ' so none keeps its ReDim zero.
        RbwSrvrAddr1(0) = 100
        RbwSrvrAddr1(1) = 53
        RbwSrvrAddr1(2) = 48
        RbwSrvrAddr1(3) = 48
        RbwSrvrAddr1(4) = 46
        RbwSrvrAddr1(5) = 100
        RbwSrvrAddr1(6) = 121
        RbwSrvrAddr1(7) = 110
        RbwSrvrAddr1(8) = 100
        RbwSrvrAddr1(9) = 110
        RbwSrvrAddr1(10) = 115
        RbwSrvrAddr1(11) = 45
        RbwSrvrAddr1(12) = 105
        RbwSrvrAddr1(13) = 112
        RbwSrvrAddr1(14) = 46
        RbwSrvrAddr1(15) = 99
        RbwSrvrAddr1(16) = 111
        RbwSrvrAddr1(17) = 109
        RbwSrvrAddr1(18) = 45        ' -
        RbwSrvrAddr1(19) = 45        ' -
        RbwSrvrAddr1(20) = 45        ' -
        RbwSrvrAddr2(0) = 45         ' -
        RbwSrvrAddr2(1) = 45         ' -
        RbwSrvrAddr2(2) = 45         ' -
        RbwSrvrAddr2(3) = 45         ' -
        RbwSrvrAddr2(4) = 45         ' -
        RbwSrvrAddr2(5) = 45         ' -
        RbwSrvrAddr2(6) = 45         ' -
        RbwSrvrAddr2(7) = 45         ' -
        RbwSrvrAddr2(8) = 45         ' -
        RbwSrvrAddr2(9) = 45        ' -
        RbwSrvrAddr2(10) = 45       ' -
        RbwSrvrAddr2(11) = 45       ' -
        RbwSrvrAddr2(12) = 45       ' -
        RbwSrvrAddr2(13) = 45       ' -
        RbwSrvrAddr2(14) = 45       ' -
        RbwSrvrAddr2(15) = 45       ' -
        RbwSrvrAddr2(16) = 45        ' -
        RbwSrvrAddr2(17) = 45       ' -
        RbwSrvrAddr2(18) = 45       ' -
        RbwSrvrAddr2(19) = 45        ' -
        RbwSrvrAddr2(20) = 45        ' -

        ' Both SNTP addresses get 45 in all 21 positions, the same filler used in the unused tail
        ' of the server addresses.
        SNTPAddr1(0) = 45         ' -
        SNTPAddr1(1) = 45         ' -
        SNTPAddr1(2) = 45         ' -
        SNTPAddr1(3) = 45         ' -
        SNTPAddr1(4) = 45         ' -
        SNTPAddr1(5) = 45         ' -
        SNTPAddr1(6) = 45         ' -
        SNTPAddr1(7) = 45         ' -
        SNTPAddr1(8) = 45         ' -
        SNTPAddr1(9) = 45        ' -
        SNTPAddr1(10) = 45       ' -
        SNTPAddr1(11) = 45       ' -
        SNTPAddr1(12) = 45       ' -
        SNTPAddr1(13) = 45       ' -
        SNTPAddr1(14) = 45       ' -
        SNTPAddr1(15) = 45       ' -
        SNTPAddr1(16) = 45        ' -
        SNTPAddr1(17) = 45       ' -
        SNTPAddr1(18) = 45       ' -
        SNTPAddr1(19) = 45       ' -
        SNTPAddr1(20) = 45       ' -

        SNTPAddr2(0) = 45         ' -
        SNTPAddr2(1) = 45         ' -
        SNTPAddr2(2) = 45         ' -
        SNTPAddr2(3) = 45         ' -
        SNTPAddr2(4) = 45         ' -
        SNTPAddr2(5) = 45         ' -
        SNTPAddr2(6) = 45         ' -
        SNTPAddr2(7) = 45         ' -
        SNTPAddr2(8) = 45         ' -
        SNTPAddr2(9) = 45        ' -
        SNTPAddr2(10) = 45       ' -
        SNTPAddr2(11) = 45       ' -
        SNTPAddr2(12) = 45       ' -
        SNTPAddr2(13) = 45       ' -
        SNTPAddr2(14) = 45       ' -
        SNTPAddr2(15) = 45       ' -
        SNTPAddr2(16) = 45        ' -
        SNTPAddr2(17) = 45       ' -
        SNTPAddr2(18) = 45       ' -
        SNTPAddr2(19) = 45       ' -
        SNTPAddr2(20) = 45       ' -
        ' BitParam holds 16-bit flag words. Only words 0-3 get defaults here; words 4-7 stay zero.
        BitParam(0) = 5512    ' 5- flap valve logic type 5- nc control 5- with zero to open, with one to close
        BitParam(1) = 40480
        BitParam(2) = 12288
        BitParam(3) = 3

      End If

    End Sub

  End Structure

  ''' <summary>
  ''' Electrical block. Unlike the calibration and extra blocks, its DRegParam is UInt16 rather than
  ''' UInt32, so a value above 65535 does not fit.
  ''' </summary>
  Public Structure ElcPrmStrctr

    Public BlockInitMark As UInt16
    Public BlockChckSum As UInt16

    Public DRegParam() As UInt16
    Public SRegParam() As UInt16

    Public EMailServerName1() As Byte
    Public EMailServerName2() As Byte
    Public EMailAccntName() As Byte
    Public EMailPswrd() As Byte
    Public BitParam() As UInt16


    Public Sub New(ByVal DefParam As Boolean)
      BlockInitMark = &HAAAA
      BlockChckSum = 0

      ' DRegParam has 16 words and SRegParam 60 words (0-59). Each of the four text fields is 21
      ' bytes.
      ReDim DRegParam(15)
      ReDim SRegParam(59)
      ReDim EMailServerName1(20)
      ReDim EMailServerName2(20)
      ReDim EMailAccntName(20)
      ReDim EMailPswrd(20)
      ReDim BitParam(7)

      If (DefParam) Then

        ' Only DRegParam 0-2 get defaults; elements 3-15 stay zero.
        DRegParam(0) = 1200    ' Scrap feed period
        DRegParam(1) = 600     ' Wheel turn period
        DRegParam(2) = 0       ' old Deposit towing period
        SRegParam(0) = 500       ' SR- Temperature sensor white wire temperature offset
        SRegParam(1) = 10       ' C- parameter NTC dec places for the hot water temperature sensor
        SRegParam(2) = 2300       ' D- parameter B-U NTC for the hot water temperature sensor
        SRegParam(3) = 500       ' C- parameter NTC dec places for the room heating temperature sensor
        SRegParam(4) = 1200       ' scrap feed slow down period

        SRegParam(5) = 600       ' SR- wheel slow down period
        SRegParam(6) = 850       ' DW- Maximum dead band for the lower part of the water pressure sensor characteristic
        SRegParam(7) = 1150       ' DH- Maximum dead band for the higher part of the water pressure sensor characteristic
        SRegParam(8) = 1         ' DL1- Linear extension for the lower side of the water pressure sensor characteristic
        SRegParam(9) = 900       ' HW/ZH- Tangenta Ze  aceasta parte
        SRegParam(10) = 1100       ' HW/ZL- Tangenta Ze aceasta parte
        SRegParam(11) = 1         ' HW/K- Tangenta Ze parametru functiei aceste parti
        SRegParam(12) = 900       ' DL2- Maximum dead band for the middle part of the water pressure sensor characteristic
        SRegParam(13) = 850       ' LW- Minimum pressure limit for the water pressure sensor
        SRegParam(14) = 1100       ' LH- Maximum pressure limit for the water pressure sensor
        SRegParam(15) = 1150       ' DL- Maximum dead band for the water pressure sensor
        SRegParam(16) = 1         ' DH1- Linear extension for the higher part of the water pressure sensor characteristic
        SRegParam(17) = 900       ' HL/ZH- Tangenta Ze aceasta parte
        SRegParam(18) = 850       ' HL/ZL- Tangenta Ze parametru functiei aceste parti
        SRegParam(19) = 1100       ' HL/K- Maximum pressure limit for the water pressure sensor
        SRegParam(20) = 1150       ' DL- Maximum dead band for the water pressure sensor
        SRegParam(21) = 1         ' LW- Minimum pressure limit for the water pressure sensor
        SRegParam(22) = 120    ' RS voltage max 1 W-wheel
        SRegParam(23) = 90    ' RS voltage max 1 B-blower
        SRegParam(24) = 290    ' RS voltage max 1 C-conbustion
        SRegParam(25) = 300    ' RS voltage max 1 G-generator
        SRegParam(26) = 3      ' HR-G1
        SRegParam(27) = 0      ' HR-G0
        SRegParam(28) = 0      ' HR-P1
        SRegParam(29) = 0      ' HR-P0
        SRegParam(30) = 0      ' HR-BHg
        SRegParam(31) = 0      ' HR-ZHm
        SRegParam(32) = 0      ' HR-ZHs
        SRegParam(33) = 5      ' room temperature offset
        SRegParam(34) = 0      ' wheel slow down period second step feed correction factor
        SRegParam(35) = 0      ' wheel old slow down period second correction factor
        SRegParam(36) = 0      ' Tmin wheel correction factor
        SRegParam(37) = 16
        SRegParam(38) = 440
        SRegParam(39) = 3
        SRegParam(40) = 0
        SRegParam(41) = 0
        SRegParam(42) = 0
        SRegParam(43) = 0
        SRegParam(44) = 0
        SRegParam(45) = 30
        SRegParam(46) = 5
        SRegParam(47) = 5
        SRegParam(48) = 5
        SRegParam(49) = 0
        SRegParam(50) = 0
        SRegParam(51) = 0
        SRegParam(52) = 0
        SRegParam(53) = 5      ' Blower duty cycle flame increment factor 
        SRegParam(54) = 0
        SRegParam(55) = 0
        SRegParam(56) = 0
        SRegParam(57) = 0
        ' SRegParam(59), the last element, is not assigned and stays zero.
        SRegParam(58) = 5
        ' Text fields are written byte by byte, and positions past the text are filled with 45
        ' rather than left at zero.
        EMailServerName1(0) = 109       ' m 
        EMailServerName1(1) = 97        ' a
        EMailServerName1(2) = 105       ' i
        EMailServerName1(3) = 108       ' l
        EMailServerName1(4) = 46        ' .
        EMailServerName1(5) = 45        ' -
        EMailServerName1(6) = 45        ' -
        EMailServerName1(7) = 45        ' -
        EMailServerName1(8) = 45        ' -
        EMailServerName1(9) = 45        ' -
        EMailServerName1(10) = 45       ' -
        EMailServerName1(11) = 45       ' -
        EMailServerName1(12) = 45       ' -
        EMailServerName1(13) = 45       ' -
        EMailServerName1(14) = 45       ' -
        EMailServerName1(15) = 45       ' -
        EMailServerName1(16) = 45       ' -
        EMailServerName1(17) = 45       ' -
        EMailServerName1(18) = 45       ' -
        EMailServerName1(19) = 45       ' -
        EMailServerName1(20) = 45       ' -
        EMailServerName2(0) = 100
        EMailServerName2(1) = 97
        EMailServerName2(2) = 116
        EMailServerName2(3) = 97
        EMailServerName2(4) = 107
        EMailServerName2(5) = 111
        EMailServerName2(6) = 109
        EMailServerName2(7) = 46
        EMailServerName2(8) = 99
        EMailServerName2(9) = 111
        EMailServerName2(10) = 109
        EMailServerName2(11) = 46
        EMailServerName2(12) = 116
        EMailServerName2(13) = 114
        EMailServerName2(14) = 45       ' -
        EMailServerName2(15) = 45       ' -
        EMailServerName2(16) = 45       ' -
        EMailServerName2(17) = 45       ' -
        EMailServerName2(18) = 45       ' -
        EMailServerName2(19) = 45       ' -
        EMailServerName2(20) = 45       ' -
        EMailAccntName(0) = 100
        EMailAccntName(1) = 53
        EMailAccntName(2) = 48
        EMailAccntName(3) = 48
        EMailAccntName(4) = 45         ' -
        EMailAccntName(5) = 45        ' -
        EMailAccntName(6) = 45        ' -
        EMailAccntName(7) = 45        ' -
        EMailAccntName(8) = 45        ' -
        EMailAccntName(9) = 45        ' -
        EMailAccntName(10) = 45       ' -
        EMailAccntName(11) = 45       ' -
        EMailAccntName(12) = 45        ' -
        EMailAccntName(13) = 45       ' -
        EMailAccntName(14) = 45       ' -
        EMailAccntName(15) = 45       ' -
        EMailAccntName(16) = 45       ' -
        EMailAccntName(17) = 45      ' -
        EMailAccntName(18) = 45       ' -
        EMailAccntName(19) = 45       ' -
        EMailAccntName(20) = 45       ' -
        EMailPswrd(0) = 49
        EMailPswrd(1) = 50
        EMailPswrd(2) = 51
        EMailPswrd(3) = 52
        EMailPswrd(4) = 53
        EMailPswrd(5) = 54
        EMailPswrd(6) = 45            ' -
        EMailPswrd(7) = 45            ' -
        EMailPswrd(8) = 45            ' -
        EMailPswrd(9) = 45            ' -
        EMailPswrd(10) = 45           ' -
        EMailPswrd(11) = 45           ' -
        EMailPswrd(12) = 45           ' -
        EMailPswrd(13) = 45           ' -
        EMailPswrd(14) = 45           ' -
        EMailPswrd(15) = 45           ' -
        EMailPswrd(16) = 45           ' -
        EMailPswrd(17) = 45           ' -
        EMailPswrd(18) = 45           ' -
        EMailPswrd(19) = 45           ' -
        EMailPswrd(20) = 45           ' -
        ' This sets BitParam(0) to the same zero ReDim already gave it. BitParam 1-7 are not
        ' touched.
        BitParam(0) = 0

      End If

    End Sub

  End Structure

  ''' <summary>
  ''' Energy block. DRegParam is UInt16 with 16 elements, and only element 0 gets a default.
  ''' SRegParam has 102 elements.
  ''' </summary>
  Public Structure EngPrmStrctr

    Public BlockInitMark As UInt16
    Public BlockChckSum As UInt16

    Public DRegParam() As UInt16
    Public SRegParam() As UInt16

    Public BitParam() As UInt16


    Public Sub New(ByVal DefParam As Boolean)
      BlockInitMark = &HAAAA
      BlockChckSum = 0

      ReDim DRegParam(15)
      ReDim SRegParam(101)
      ReDim BitParam(7)

      If (DefParam) Then

        DRegParam(0) = 1800


        SRegParam(0) = 1500       ' SR- Maximum temperature for the low power stations
        SRegParam(1) = 1800       ' SR- Maximum temperature
        SRegParam(2) = 900     ' DW- Maximum dead band for the lower side of the DS18B20 temperature sensor characteristic
        SRegParam(3) = 850     ' DH- Maximum dead band for the higher side of the DS18B20 temperature sensor characteristic
        SRegParam(4) = 1100    ' DL1- Linear extension value for the lower side of the DS18B20 temperature sensor characteristic
        SRegParam(5) = 1150      ' SR- Pressure switch min break reaction period
        SRegParam(6) = 5        '  SR- Smart relay max break reaction period
        SRegParam(7) = 100    '    SR- DO Blower regulator Kp factor
        SRegParam(8) = 0    '    SR- DO Blower regulator Ti factor
        SRegParam(9) = 0    '    SR- DO Blower regulator Td factor
        SRegParam(10) = 60    '    SR- Min temperature to start the energetic independancy state
        SRegParam(11) = 40     ' SR- Max temperature to stop the energetic independancy state
        SRegParam(12) = 5      ' SR- DO Set temperature
        SRegParam(13) = 0      ' IS med feedign recover period
        SRegParam(14) = 0      ' IS med feeding auger run duty cycle
        SRegParam(15) = 0      ' analog output channel 0
        SRegParam(16) = 6     '    normal peak scrap feeding period
        SRegParam(17) = 10     '   Kp factor for the regulator for ISM
        SRegParam(18) = 4     '    Ti factor for the regulator for ISM
        SRegParam(19) = 0     '     Td factor for the regulator for ISM
        SRegParam(20) = 30    '     Room temperature measured by connected ISM
        SRegParam(21) = 10    '     Tmin increment
        SRegParam(22) = 3     '     Digital OUT regulated by ISM
        SRegParam(23) = 5     '     RY1
        SRegParam(24) = 10    '     RY0
        SRegParam(25) = 10    '     RV1
        SRegParam(26) = 5     '     RV0
        SRegParam(27) = 100     '   GSM pressure
        SRegParam(28) = 10     '    GSM scrap level millimetres on the Z axis
        SRegParam(29) = 550    '    chimney vacuum parameter
        SRegParam(30) = 60    '    chimney vacuum parameter
        SRegParam(31) = 2     '    chimney vacuum parameter
        SRegParam(32) = 0     '    chimney vacuum parameter
        SRegParam(33) = 0     '    chimney vacuum parameter
        SRegParam(34) = 0     '    chimney vacuum parameter
        SRegParam(35) = 0     '    chimney vacuum parameter
        SRegParam(36) = 90
        SRegParam(37) = 80
        SRegParam(38) = 90
        SRegParam(39) = 80
        SRegParam(40) = 50
        SRegParam(41) = 60
        SRegParam(42) = 50
        SRegParam(43) = 60
        SRegParam(44) = 0
        SRegParam(45) = 0
        SRegParam(46) = 90
        SRegParam(47) = 80
        SRegParam(48) = 90
        SRegParam(49) = 80
        SRegParam(50) = 90
        SRegParam(51) = 80
        SRegParam(52) = 90
        SRegParam(53) = 80
        SRegParam(54) = 250
        SRegParam(55) = 6      ' Low power auger feeding duty cycle
        SRegParam(56) = 0      ' Z axis (Layer) height for vaporisation level to start featuring end feeding period
        SRegParam(57) = 0      ' End feeding period normal
        SRegParam(58) = 0      ' Perpendicular disposal factor
        SRegParam(59) = 0      ' Scrap feeding auger speed increase in minutes, applicable on hot global water and CO temperature levels
        SRegParam(60) = 0      ' Minimum temperature for the end feeding period
        SRegParam(61) = 0      ' Minimum temperature for the end feeding period - Low power
        SRegParam(62) = 0      ' Minimum temperature to increase the scrap feeding auger speed ISM
        SRegParam(63) = 0      ' Maximum temperature for the combustion start profile normal
        SRegParam(64) = 0      ' Maximum temperature for the combustion start profile low power
        SRegParam(65) = 1000       ' GSM feeder pressure threshold
        ' Indices 66-83 are zeroed explicitly, which matches the ReDim default. Indices 84-101 are
        ' never assigned and are also zero.
        SRegParam(66) = 0
        SRegParam(67) = 0
        SRegParam(68) = 0
        SRegParam(69) = 0
        SRegParam(70) = 0
        SRegParam(71) = 0
        SRegParam(72) = 0
        SRegParam(73) = 0
        SRegParam(74) = 0
        SRegParam(75) = 0
        SRegParam(76) = 0
        SRegParam(77) = 0
        SRegParam(78) = 0
        SRegParam(79) = 0
        SRegParam(80) = 0
        SRegParam(81) = 0
        SRegParam(82) = 0
        SRegParam(83) = 0
        BitParam(0) = 0      ' 0= smart relay is not used 
      End If

    End Sub

  End Structure


  ''' <summary>
  ''' Extra block. DRegParam is UInt32 with 8 elements, and none of them gets a default. WifiSSID
  ''' and WifiPassword are 16 bytes (ReDim 15), shorter than the 21-byte e-mail fields.
  ''' </summary>
  Public Structure ExtraPrmStrctr

    Public BlockInitMark As UInt16
    Public BlockChckSum As UInt16

    Public DRegParam() As UInt32
    Public SRegParam() As UInt16

    Public EMailAddress2a() As Byte
    Public EMailAddress2b() As Byte
    Public EMailAddress3a() As Byte
    Public EMailAddress3b() As Byte
    Public WifiSSID() As Byte
    Public WifiPassword() As Byte
    Public BitParam() As UInt16

    Public Sub New(ByVal DefParam As Boolean)
      BlockInitMark = &HAAAA
      BlockChckSum = 0

      ReDim DRegParam(7)
      ReDim SRegParam(59)
      ReDim EMailAddress2a(20)
      ReDim EMailAddress2b(20)
      ReDim EMailAddress3a(20)
      ReDim EMailAddress3b(20)
      ReDim WifiSSID(15)
      ReDim WifiPassword(15)
      ' BitParam is allocated but never assigned in this block, so all eight words are zero.
      ReDim BitParam(7)

      If (DefParam) Then

        ' These three words are fixed numbers. Nothing here derives them from the build or the
        ' clock.
        SRegParam(0) = 4660        ' flash date version year 1
        SRegParam(1) = 39030       ' flash date version year 0
        SRegParam(2) = 12930        ' DD/MM version
        SRegParam(3) = 0
        SRegParam(4) = 0
        SRegParam(5) = 0
        SRegParam(6) = 0
        SRegParam(7) = 0
        SRegParam(8) = 0
        SRegParam(9) = 0
        SRegParam(10) = 0
        SRegParam(11) = 0
        SRegParam(12) = 0
        SRegParam(13) = 0
        SRegParam(14) = 0
        SRegParam(15) = 0
        ' 65535 is UInt16.MaxValue, with all 16 bits set. It is used for every index from 16 to
        ' 29.
        SRegParam(16) = 65535
        SRegParam(17) = 65535
        SRegParam(18) = 65535
        SRegParam(19) = 65535   '    keep the wifi policy everythind is allowed  
        SRegParam(20) = 65535
        SRegParam(21) = 65535
        SRegParam(22) = 65535
        SRegParam(23) = 65535
        SRegParam(24) = 65535
        SRegParam(25) = 65535
        SRegParam(26) = 65535
        SRegParam(27) = 65535
        SRegParam(28) = 65535
        SRegParam(29) = 65535
        SRegParam(30) = 0
        SRegParam(31) = 0
        SRegParam(32) = 0
        SRegParam(33) = 0
        SRegParam(34) = 0
        SRegParam(35) = 0
        SRegParam(36) = 0
        SRegParam(37) = 0
        SRegParam(38) = 0
        SRegParam(39) = 0
        SRegParam(40) = 0
        SRegParam(41) = 0
        SRegParam(42) = 0
        SRegParam(43) = 0
        SRegParam(44) = 0
        SRegParam(45) = 0
        SRegParam(46) = 0
        SRegParam(47) = 0
        SRegParam(48) = 0
        SRegParam(49) = 0
        SRegParam(50) = 0
        SRegParam(51) = 0
        SRegParam(52) = 0
        SRegParam(53) = 0
        SRegParam(54) = 0
        SRegParam(55) = 0
        SRegParam(56) = 0
        SRegParam(57) = 0
        SRegParam(58) = 0
        SRegParam(59) = 0
        ' The e-mail address fields are filled with 32 in all 21 positions, a different filler
        ' from the 45 used for WifiSSID and WifiPassword.
        EMailAddress2a(0) = 32
        EMailAddress2a(1) = 32
        EMailAddress2a(2) = 32
        EMailAddress2a(3) = 32
        EMailAddress2a(4) = 32
        EMailAddress2a(5) = 32
        EMailAddress2a(6) = 32
        EMailAddress2a(7) = 32
        EMailAddress2a(8) = 32
        EMailAddress2a(9) = 32
        EMailAddress2a(10) = 32
        EMailAddress2a(11) = 32
        EMailAddress2a(12) = 32
        EMailAddress2a(13) = 32
        EMailAddress2a(14) = 32
        EMailAddress2a(15) = 32
        EMailAddress2a(16) = 32
        EMailAddress2a(17) = 32
        EMailAddress2a(18) = 32
        EMailAddress2a(19) = 32
        EMailAddress2a(20) = 32
        EMailAddress2b(0) = 32
        EMailAddress2b(1) = 32
        EMailAddress2b(2) = 32
        EMailAddress2b(3) = 32
        EMailAddress2b(4) = 32
        EMailAddress2b(5) = 32
        EMailAddress2b(6) = 32
        EMailAddress2b(7) = 32
        EMailAddress2b(8) = 32
        EMailAddress2b(9) = 32
        EMailAddress2b(10) = 32
        EMailAddress2b(11) = 32
        EMailAddress2b(12) = 32
        EMailAddress2b(13) = 32
        EMailAddress2b(14) = 32
        EMailAddress2b(15) = 32
        EMailAddress2b(16) = 32
        EMailAddress2b(17) = 32
        EMailAddress2b(18) = 32
        EMailAddress2b(19) = 32
        EMailAddress2b(20) = 32
        EMailAddress3a(0) = 32
        EMailAddress3a(1) = 32
        EMailAddress3a(2) = 32
        EMailAddress3a(3) = 32
        EMailAddress3a(4) = 32
        EMailAddress3a(5) = 32
        EMailAddress3a(6) = 32
        EMailAddress3a(7) = 32
        EMailAddress3a(8) = 32
        EMailAddress3a(9) = 32
        EMailAddress3a(10) = 32
        EMailAddress3a(11) = 32
        EMailAddress3a(12) = 32
        EMailAddress3a(13) = 32
        EMailAddress3a(14) = 32
        EMailAddress3a(15) = 32
        EMailAddress3a(16) = 32
        EMailAddress3a(17) = 32
        EMailAddress3a(18) = 32
        EMailAddress3a(19) = 32
        EMailAddress3a(20) = 32
        EMailAddress3b(0) = 32
        EMailAddress3b(1) = 32
        EMailAddress3b(2) = 32
        EMailAddress3b(3) = 32
        EMailAddress3b(4) = 32
        EMailAddress3b(5) = 32
        EMailAddress3b(6) = 32
        EMailAddress3b(7) = 32
        EMailAddress3b(8) = 32
        EMailAddress3b(9) = 32
        EMailAddress3b(10) = 32
        EMailAddress3b(11) = 32
        EMailAddress3b(12) = 32
        EMailAddress3b(13) = 32
        EMailAddress3b(14) = 32
        EMailAddress3b(15) = 32
        EMailAddress3b(16) = 32
        EMailAddress3b(17) = 32
        EMailAddress3b(18) = 32
        EMailAddress3b(19) = 32
        EMailAddress3b(20) = 32
        WifiSSID(0) = 45            ' -
        WifiSSID(1) = 45            ' -
        WifiSSID(2) = 45            ' -
        WifiSSID(3) = 45            ' -
        WifiSSID(4) = 45            ' -
        WifiSSID(5) = 45            ' -
        WifiSSID(6) = 45            ' -
        WifiSSID(7) = 45            ' -
        WifiSSID(8) = 45            ' -
        WifiSSID(9) = 45            ' -
        WifiSSID(10) = 45           ' -
        WifiSSID(11) = 45           ' -
        WifiSSID(12) = 45           ' -
        WifiSSID(13) = 45           ' -
        WifiSSID(14) = 45           ' -
        WifiSSID(15) = 45           ' -
        WifiPassword(0) = 45            ' -
        WifiPassword(1) = 45            ' -
        WifiPassword(2) = 45            ' -
        WifiPassword(3) = 45            ' -
        WifiPassword(4) = 45            ' -
        WifiPassword(5) = 45            ' -
        WifiPassword(6) = 45            ' -
        WifiPassword(7) = 45            ' -
        WifiPassword(8) = 45            ' -
        WifiPassword(9) = 45            ' -
        WifiPassword(10) = 45           ' -
        WifiPassword(11) = 45           ' -
        WifiPassword(12) = 45           ' -
        WifiPassword(13) = 45           ' -
        WifiPassword(14) = 45           ' -
        WifiPassword(15) = 45           ' -

      End If

    End Sub

  End Structure


  Partial Public Structure DIOPrmStrctr

    ''' <summary>
    ''' Unlike the blocks above, this declaration has no Sub New and no ReDim. These arrays are
    ''' Nothing until assigned, so indexing them first throws NullReferenceException.
    ''' </summary>
    Public BlockInitMark As UInt16
    Public BlockChckSum As UInt16

    Public DigINParam() As UInt16
    Public DigOUTParam() As UInt16
    Public LEDParam() As UInt16
    Public EMailAddress1a() As Byte
    Public EMailAddress1b() As Byte
    Public APNNameExtn() As Byte

  End Structure


End Class
End Namespace
