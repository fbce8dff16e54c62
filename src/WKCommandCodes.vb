' Holds the WinKey command byte sequences as shared module-level arrays and fills them in
' SetWinkeyGlobals, so other modules send a command by writing an array, or its first bytes, to
' frmWKTest.serialPort. In the host and buffered arrays the first element is the command code and
' the rest are parameters, while each admin command is a 0x00 prefix followed by the admin code.
' Until SetWinkeyGlobals runs every element is zero, so it must be called before any command is
' written. The arrays are shared and changeable, as EchoToggle rewrites HostSetWK2Mode(1) at run
' time and LoadDefaults assigns HostLoadDefaults again.
Partial Module WKGlobals
    Public RX As String

    ''' <summary>
    ''' VB array bounds are upper indexes, so (1) gives two bytes, and the admin routines write
    ''' exactly those two, the 0x00 prefix and then the code.
    ''' </summary>
    Public AdminReset(1) As Byte
    Public AdminOpen(1) As Byte
    Public AdminClose(1) As Byte
    Public AdminEcho(1) As Byte
    Public AdminGetValues(1) As Byte
    Public AdminSetWK1Mode(1) As Byte
    Public AdminSetWK2Mode(1) As Byte
    Public AdminDumpEEPROM(1) As Byte
    Public AdminNull(3) As Byte

    Public HostSideToneControl(1) As Byte
    Public HostSetWPMSpeed(1) As Byte
    Public HostSetWeighting(1) As Byte
    Public HostSetPTTLeadTail(2) As Byte
    Public HostSetUpSpeedPot(3) As Byte
    Public HostSetPauseGO(1) As Byte
    Public HostSetPauseSTOP(1) As Byte
    ''' <summary>
    ''' Only element 0 of HostGetSpeedPotVal and HostClearWKBuffer is assigned, so element 1 keeps
    ''' its default of zero; ClearWKBuffer writes just the first byte.
    ''' </summary>
    Public HostGetSpeedPotVal(1) As Byte
    Public HostBackspace(1) As Byte
    Public HostSetPinConfig(1) As Byte
    Public HostClearWKBuffer(1) As Byte
    Public HostKeyDown(1) As Byte
    Public HostKeyUp(1) As Byte
    Public HostSetHSCW(1) As Byte
    Public HostSetFarnsWPM(1) As Byte
    Public HostSetWK2Mode(1) As Byte
    ''' <summary>
    ''' Sixteen bytes, a command byte followed by fifteen parameters; LoadDefaults assigns these
    ''' same values again.
    ''' </summary>
    Public HostLoadDefaults(15) As Byte
    Public HostSet1stExtension(1) As Byte
    Public HostSetKeyCompensation(1) As Byte
    Public HostNullCommand(1) As Byte
    Public HostSetPaddleSwitchpoint(1) As Byte
    Public HostSoftwarePaddle(1) As Byte
    ''' <summary>
    ''' RequestWK2Status writes only one byte of this array, so the parameter element is never sent.
    ''' </summary>
    Public HostRequestWK2Status(1) As Byte
    Public HostPointerCommand(1) As Byte
    Public HostSetDitDahRatio(1) As Byte

    Public BuffPTTOnOff(1) As Byte
    Public BuffKeyDown(1) As Byte
    Public BuffWait(1) As Byte
    Public BuffMergeLetters(2) As Byte
    Public BuffChangeSpeedWPM(1) As Byte
    Public BuffHSCWChangeSpeed(1) As Byte
    Public BuffCancelBufferedSpeedChange(1) As Byte
    Public BuffNOP(1) As Byte

    Public Sub SetWinkeyGlobals()
        ' Winkey Command Codes from the Specs, and assignments
        AdminReset(0) = 0
        AdminReset(1) = 1
        AdminOpen(0) = &H0
        AdminOpen(1) = &H2
        AdminClose(0) = &H0
        AdminClose(1) = &H3
        AdminEcho(0) = &H0
        AdminEcho(1) = &H4
        AdminGetValues(0) = &H0
        AdminGetValues(1) = &H7
        AdminSetWK1Mode(0) = &H0
        AdminSetWK1Mode(1) = &HA
        AdminSetWK2Mode(0) = &H0
        AdminSetWK2Mode(1) = &HB
        AdminDumpEEPROM(0) = &H0
        AdminDumpEEPROM(1) = &HC
        AdminNull(0) = &H11
        AdminNull(1) = &H11
        AdminNull(2) = &H11
        AdminNull(3) = &H11

        HostSideToneControl(0) = &H1
        HostSideToneControl(1) = &H5
        HostSetWPMSpeed(0) = &H2
        HostSetWPMSpeed(1) = &H12
        HostSetWeighting(0) = &H3
        HostSetWeighting(1) = &H20
        HostSetPTTLeadTail(0) = &H4
        HostSetPTTLeadTail(1) = &H1
        HostSetPTTLeadTail(2) = &HA
        HostSetUpSpeedPot(0) = &H5
        HostSetUpSpeedPot(1) = &H10
        HostSetUpSpeedPot(2) = &H1E
        HostSetUpSpeedPot(3) = &H0
        HostSetPauseGO(0) = &H6
        HostSetPauseGO(1) = &H0
        HostSetPauseSTOP(0) = &H6
        HostSetPauseSTOP(1) = &H1
        HostGetSpeedPotVal(0) = &H7
        HostBackspace(0) = &H8
        HostBackspace(1) = &H0
        HostSetPinConfig(0) = &H9
        HostSetPinConfig(1) = &H0
        HostClearWKBuffer(0) = &HA
        ' HostKeyDown and HostKeyUp share one command code and differ only in the parameter, 1 or
        ' 0, and HostSetPauseGO and HostSetPauseSTOP pair the same way; WKTune and PauseResume
        ' pick one of each pair.
        HostKeyDown(0) = &HB
        HostKeyDown(1) = &H1
        HostKeyUp(0) = &HB
        HostKeyUp(1) = &H0
        HostSetHSCW(0) = &HC
        HostSetHSCW(1) = &HC
        HostSetFarnsWPM(0) = &HD
        HostSetFarnsWPM(1) = &HC
        HostSetWK2Mode(0) = &HE
        ' EchoToggle overwrites this mode byte with 0x00 or 0x04 before sending, so this value
        ' holds only until the first toggle.
        HostSetWK2Mode(1) = &H0
        HostLoadDefaults(0) = &HF
        HostLoadDefaults(1) = &HD
        HostLoadDefaults(2) = &H0
        HostLoadDefaults(3) = &H5
        HostLoadDefaults(4) = &H20
        HostLoadDefaults(5) = &H1
        HostLoadDefaults(6) = &HA
        HostLoadDefaults(7) = &HA
        HostLoadDefaults(8) = &H1E
        HostLoadDefaults(9) = &H0
        HostLoadDefaults(10) = &HA
        HostLoadDefaults(11) = &HC
        HostLoadDefaults(12) = &H32
        HostLoadDefaults(13) = &H32
        HostLoadDefaults(14) = &H0
        HostLoadDefaults(15) = &H0
        HostSet1stExtension(0) = &H10
        HostSet1stExtension(1) = &H0
        HostSetKeyCompensation(0) = &H11
        HostSetKeyCompensation(1) = &H0
        HostNullCommand(0) = &H13
        HostNullCommand(1) = &H0
        HostSetPaddleSwitchpoint(0) = &H12
        HostSetPaddleSwitchpoint(1) = &H32
        HostSoftwarePaddle(0) = &H14
        HostSoftwarePaddle(1) = &H0
        HostRequestWK2Status(0) = &H15
        HostRequestWK2Status(1) = &H0
        HostPointerCommand(0) = &H16
        HostPointerCommand(1) = &H0
        HostSetDitDahRatio(0) = &H17
        HostSetDitDahRatio(1) = &HC

        BuffPTTOnOff(0) = &H18
        BuffPTTOnOff(1) = &H0
        BuffKeyDown(0) = &H19
        BuffKeyDown(1) = &H0
        BuffWait(0) = &H1A
        BuffWait(1) = &H0
        BuffMergeLetters(0) = &H1B
        BuffMergeLetters(1) = &H0
        BuffMergeLetters(2) = &H0
        BuffChangeSpeedWPM(0) = &H1C
        BuffChangeSpeedWPM(1) = &H20
        BuffHSCWChangeSpeed(0) = &H1D
        BuffHSCWChangeSpeed(1) = &H0
        BuffCancelBufferedSpeedChange(0) = &H1E
        BuffCancelBufferedSpeedChange(1) = &H0
        BuffNOP(0) = &H1F
        BuffNOP(1) = &H0

    End Sub


End Module
