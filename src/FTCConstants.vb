''' <summary>
''' A Module makes every member shared and reachable unqualified across the namespace, so these
''' Public fields are one application-wide device state. TX_Mem(220) has 221 bytes, since VB gives
''' the upper bound. auchCRCHi and auchCRCLo are the Modbus RTU CRC-16 lookup tables; each has
''' exactly 256 entries, so any byte index is in range, and the two must stay a matched pair.
''' </summary>
Module FTCConstants

    'Factory Mode Constants FTC720
    Public Const FactoryChn As Integer = 32    'Select Target Channel FTC720
    Public Const FactoryChnTest As Integer = 239 'Select Target Channel ->Factory Calibration use 240
    ''' <summary>
    ''' 3, 4 and 16 are the standard Modbus function codes for read holding registers, read input
    ''' registers and write multiple registers. They must agree with MBReadHldReg, MBReadInputReg
    ''' and MBWriteMltlReg.
    ''' </summary>
    Public Const CommRdParamRegs As Integer = 3    'Read Multi-Byte command (Parameters registers)
    Public Const CommRdDataRegs As Integer = 4    'Read Multi-Byte command (Process variable)
    Public Const CommWrMulti As Integer = 16   'Write Multi-Byte Command
    Public Const CommSetMode As Integer = 65   'Write Multi-Byte pick mode
    Public Const CommWrLookUp As Integer = 68   'Write Multi-Byte look up table


    Public Const CommWrMultiEE As Integer = 69      'Write Multi-Byte Command and eeprom write
    Public Const CommRdFWVer As Integer = 17   'Read FW version #




    Public Const CommRdSerialNo As Integer = 43   'Read Serial

    Public Const CommWrSerial As Integer = 106

    '****************************************************************
    '                              Registers Address
    '  Input Registers (Read only, Function Code 04)
    '****************************************************************
    Public Const RegAdrDecay As Integer = 0    ' Decay Time (ms)
    ''' <summary>
    ''' Hundredths of a degree: a raw 2537 is 25.37 °C.
    ''' </summary>
    Public Const RegAdrTemp As Integer = 4    ' Temperature (°C x  100)
    Public Const RegAdrSignal As Integer = 6    ' Signal Power (uV x 0.1?)
    ''' <summary>
    ''' Tenths of a milliamp: a raw 125 is 12.5 mA.
    ''' </summary>
    Public Const RegAdrLED As Integer = 8    ' LED Current (mA x 10)
    Public Const RegAdrStatus As Integer = 9    ' Working Status
    ''' <summary>
    ''' Hundredths of a degree: a raw 3150 is 31.50 °C.
    ''' </summary>
    Public Const RegAdrBrdTemp As Integer = 10   ' Board Temperature (°C x 100)
    Public Const RegAdrEfficiency As Integer = 12    ' LED efficiency


    '****************************************************************
    '                              Parameter Address
    '  Parameters Registers (Read/Write, Function Code 03/16)
    '****************************************************************
    Public Const RegParAdrZero As Integer = 0    '   Zero
    Public Const RegParAdrSpan As Integer = 2     'Span
    Public Const RegParAdrChnNo As Integer = 4     'Number of Channel
    Public Const RegParAdrPwrSetting As Integer = 5    ' Power Setting
    Public Const RegParAdrAvgNo As Integer = 6    '(Number of averages)
    Public Const RegParAdrOffNo As Integer = 7    ' Offset number
    ''' <summary>
    ''' The value sent is the hex one: &amp;H80 is 128, &amp;H82 is 130 and &amp;H84 is 132.
    ''' </summary>
    Public Const RegParAdrLoop20mA As Integer = &H80  '12800  ' Loop 20mA Current
    Public Const RegParAdrLoop4mA As Integer = &H82   '12802   Loop 4mA Current
    Public Const RegParAdrTOff As Integer = &H84      '12804     Templature Offset


    Public Const ModeDefault As Integer = 0
    Public Const ModeChn As Integer = 6
    ''' <summary>
    ''' In decimal &amp;H43 is 67, &amp;H44 is 68, &amp;H5B is 91, &amp;H63 is 99 and &amp;H65 is
    ''' 101.
    ''' </summary>
    Public Const ModeLoop4mA As Integer = &H43 '82 - FTC110N
    Public Const ModeLoop20mA As Integer = &H44 '83 - FTC110N
    Public Const ModeClrUVTimer As Integer = &H5B '91 - FTC110N
    Public Const ModeRdFWVer As Integer = &H63   '99
    Public Const ModeRdTableVer As Integer = &H65  '101 - FTC110N


    ''' <summary>
    ''' Declared as Byte so it can be placed straight into a frame byte. It equals CommRdDataRegs
    ''' (4).
    ''' </summary>
    Public Const MBReadInputReg As Byte = 4     ' Read Input Registers (01/31/2012)
    '----------------------------------------------------------------
    '                         Registers Address
    '  Input Registers (Read only, Function Code 04)
    '----------------------------------------------------------------
    'this command is omnitted
    Public Const MBInRegAdrBrdTemp As UInt16 = 0
    ''' <summary>
    ''' Register addresses are 16-bit. Modbus sends them as two bytes, high byte first.
    ''' </summary>
    Public Const MBInRegAdrLedCrnt As UInt16 = 1
    Public Const MBInRegAdrSigPwr As UInt16 = 2

    Public Const MBInRegAdrTemp As UInt16 = 3     ' Temperature (0.01C)
    Public Const MBInRegAdrTimDcyL As UInt16 = 4  ' Decay Time (ms) high byte
    Public Const MBInRegAdrTimDcyM As UInt16 = 5  ' Decay Time (ms) low byte

    ''' <summary>
    ''' Same value as CommRdParamRegs (3), typed as Byte for frame building.
    ''' </summary>
    Public Const MBReadHldReg As Byte = 3     ' Read Holding/Parameters Registers
    '----------------------------------------------------------------
    '                         Parameter Address
    '  Parameters Registers (Read/Write, Function Code 03/16)
    '----------------------------------------------------------------

    Public Const MBHldRegAdrAvrN_PrbOf As UInt16 = 0   ' Averaging number /probe offset
    ''' <summary>
    ''' Two settings share this single 16-bit register. A register write replaces both, so changing
    ''' one means sending the other's current value too.
    ''' </summary>
    Public Const MBHldRegAdrChN_DfPw As UInt16 = 1     ' Channel Number / Default power setting
    Public Const MBHldRegAdrSpnDt As UInt16 = 2     ' Template
    Public Const MBHldRegAdrZrDt As UInt16 = 3     ' Template

    ''' <summary>
    ''' Standard Modbus function 6 writes one register; function 16 writes a run of them.
    ''' </summary>
    Public Const MBWriteSnglReg As Byte = 6       ' Write single register (function)  ****(06/22/2012)
    Public Const MBWriteMltlReg As Byte = 16      ' Write multiple registers (function)

    Public Const VERSION_LENGTH As Integer = 6
    Public Const ResponseSize As Integer = 4
    Public Const DefSamples As Integer = 10           ' default used in Rightmeaning() and UpditeLHStatistic()

    Public NormalDataShowUpdate As Boolean = False
    Public DiscardInBuf As Boolean = False   '08/10/2012
    Public RcvDK As Double
    Public TempDt As Integer
    Public UVCur As Integer
    Public WkStatus As Integer
    Public BoardTemp As Integer
    Public PwrData As Integer
    Public TempC As Double
    Public SaveSetPwr As Integer
    Public SaveZero As Integer
    Public SaveSpan As Integer
    Public SaveAveNmb As Integer
    Public SaveOfstPb As Integer
    Public SaveOfSnsr As Integer
    ''' <summary>
    ''' Unsigned 32-bit, unlike the Integer Save fields above.
    ''' </summary>
    Public SaveAdjLp20mA As UInt32
    Public SaveAdjLp4mA As UInt32
    Public SaveChannelNum As Integer = 0
    Public SaveSeriNum As UInt64
    Public ProdNum As Integer
    Public ProdVer As Byte
    Public ProdRev As Byte
    Public SensorModeNum As Integer
    Public SensorModeVer As Byte
    Public SensorModeRev As Byte
    ' ----------  for FTC110N Serial EEroom parameters below ---------
    Public SaveLEDhourL As Long = 0          ' base
    Public SaveLEDhourH As Long = 0          ' base
    Public SaveProbeEfficiency As Integer       ' sem ef
    Public SaveLedEfficiency As Integer
    Public SaveOutputPw As Integer
    Public SaveMaxTemperature As Integer
    Public SaveEfficiencyOutput As Integer
    Public SaveEfficiencyAlarm As Integer
    Public SaveUMonitor As Single
    Public period As Integer = 1
    Public numOfSamples As Integer = 1000
    Public logCount As Integer = 100
    Public SaveSampleTime As Integer = 10
    Public LogFile As String = ""
    Public TableFile As String = "HiTable.dat"      'FTC startup is 1.00
    ' ---------------------------------------------------------------
    Public Const RcvNormal As Integer = &H29        '41 Normal Receive Mode
    Public Const RcvGetFWVer As Integer = &H3F      '63 Get Firmware Version Mode
    Public Const RcvGetResponse As Integer = &H43   '67 Get Response of non-readable CMDs
    Public Const RcvGetTable As Integer = &H45      '69 Get Table Mode
    ''' <summary>
    ''' A single shared field, so only one receive mode is in effect at a time for the whole
    ''' application.
    ''' </summary>
    Public RcvMode As Integer = RcvNormal
    Public FWVerNum As Integer
    Public FWVer1 As Char
    Public FWVer2 As Char
    Public TbVerNum As Integer      'Lookup table version
    Public TbVer1 As Char
    Public TbVer2 As Char
    '---- new for FTC720 from FTC110N Windows Control -----------
    Public password As Integer = 0         ' for FTC110 and FTC720
    ''' <summary>
    ''' If cast to the System.IO.Ports enums, Parity 0 is Parity.None and StopBits 1 is
    ''' StopBits.One.
    ''' </summary>
    Public BaudRate As Integer = 19200        'FTC720
    Public Parity As Integer = 0
    Public StopBits As Integer = 1

    ''' <summary>
    ''' Left unset it is 0, which matches none of the model constants below.
    ''' </summary>
    Public FTCmodel As Integer '1=FTC110, ... 4=FTC720
    Public Const FTCSTD As Integer = 1
    Public Const FTCHA As Integer = 2
    Public Const FTCGT As Integer = 3
    Public Const FTCGTHT As Integer = 4
    Public Const FTCGTHTSCC0221 As Integer = 5

    ' protocal header for serial EEroom dialog
    ' for probe calibration the header 'E1' is used and the checksum byte is usage.
    ' Serial EEroom usage of 0x45,209,225 to identify a specific serial EEroom on the RS-422 bus.
    Public Const HEAD_ZERO As Byte = &HE1     '225
    Public Const HEAD_SPAN As Byte = &HD1     '209
    Public Const HEAD_PROBECAL As Byte = &H45     '69
    Public SerRXNumBytes As Integer
    Public Zero_Offset As Integer = -2732

    '*******************************
    ' MODBUS CRC CODE CONSTANTS
    '*******************************
    Public TX_Mem(220) As Byte 'The transmission array

    ' Table of CRC values for high-order byte
    Public auchCRCHi() As Byte = New Byte(255) {
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40,
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40,
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40,
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40,
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40,
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40,
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40,
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40,
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40,
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40,
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H0, &HC1, &H81, &H40, &H1, &HC0, &H80, &H41,
    &H1, &HC0, &H80, &H41, &H0, &HC1, &H81, &H40}

    ' Table of CRC values for low-order byte
    Public auchCRCLo() As Byte = New Byte(255) {
    &H0, &HC0, &HC1, &H1, &HC3, &H3, &H2, &HC2, &HC6, &H6, &H7, &HC7, &H5, &HC5, &HC4, &H4,
    &HCC, &HC, &HD, &HCD, &HF, &HCF, &HCE, &HE, &HA, &HCA, &HCB, &HB, &HC9, &H9, &H8, &HC8,
    &HD8, &H18, &H19, &HD9, &H1B, &HDB, &HDA, &H1A, &H1E, &HDE, &HDF, &H1F, &HDD, &H1D, &H1C, &HDC,
    &H14, &HD4, &HD5, &H15, &HD7, &H17, &H16, &HD6, &HD2, &H12, &H13, &HD3, &H11, &HD1, &HD0, &H10,
    &HF0, &H30, &H31, &HF1, &H33, &HF3, &HF2, &H32, &H36, &HF6, &HF7, &H37, &HF5, &H35, &H34, &HF4,
    &H3C, &HFC, &HFD, &H3D, &HFF, &H3F, &H3E, &HFE, &HFA, &H3A, &H3B, &HFB, &H39, &HF9, &HF8, &H38,
    &H28, &HE8, &HE9, &H29, &HEB, &H2B, &H2A, &HEA, &HEE, &H2E, &H2F, &HEF, &H2D, &HED, &HEC, &H2C,
    &HE4, &H24, &H25, &HE5, &H27, &HE7, &HE6, &H26, &H22, &HE2, &HE3, &H23, &HE1, &H21, &H20, &HE0,
    &HA0, &H60, &H61, &HA1, &H63, &HA3, &HA2, &H62, &H66, &HA6, &HA7, &H67, &HA5, &H65, &H64, &HA4,
    &H6C, &HAC, &HAD, &H6D, &HAF, &H6F, &H6E, &HAE, &HAA, &H6A, &H6B, &HAB, &H69, &HA9, &HA8, &H68,
    &H78, &HB8, &HB9, &H79, &HBB, &H7B, &H7A, &HBA, &HBE, &H7E, &H7F, &HBF, &H7D, &HBD, &HBC, &H7C,
    &HB4, &H74, &H75, &HB5, &H77, &HB7, &HB6, &H76, &H72, &HB2, &HB3, &H73, &HB1, &H71, &H70, &HB0,
    &H50, &H90, &H91, &H51, &H93, &H53, &H52, &H92, &H96, &H56, &H57, &H97, &H55, &H95, &H94, &H54,
    &H9C, &H5C, &H5D, &H9D, &H5F, &H9F, &H9E, &H5E, &H5A, &H9A, &H9B, &H5B, &H99, &H59, &H58, &H98,
    &H88, &H48, &H49, &H89, &H4B, &H8B, &H8A, &H4A, &H4E, &H8E, &H8F, &H4F, &H8D, &H4D, &H4C, &H8C,
    &H44, &H84, &H85, &H45, &H87, &H47, &H46, &H86, &H82, &H42, &H43, &H83, &H41, &H81, &H80, &H40}


End Module
