' Binds this program to the native MXIO_NET.dll I/O library and maps the program's flat channel
' numbers onto the I/O modules the library reports. The declarations give the library's status
' codes, serial format bits, record layouts and several hundred entry points, of which the
' routines at the end call about a dozen. ReadModuleInfo scans the adapter's slots over the shared
' handle iHConnection and fills four module lists. Every channel routine splits its channel number
' with \ and Mod into a list index and a channel on that module, so the lists must be filled
' before any channel routine runs. Reads land in modFenveTra.Input_Array and Output_Array, and
' writes take their values from Output_Array or their arguments. Each failed channel call is
' logged through RetryMXError and attempted at most twice, with each call's status kept in the
' per-thread nRet.
Imports Microsoft.VisualBasic.Strings
Imports System.Runtime.InteropServices

Partial Module modMoxa


    ''' <summary>
    ''' Success code. The routines below compare nRet with the literal 0, which is the same value.
    ''' </summary>
    Const MXIO_OK = 0

    '----- MXIO Error -----
    Const ILLEGAL_FUNCTION = 1001
    ''' <summary>
    ''' The codes are grouped by thousands, so ErrCode \ 1000 gives 1 to 4 for the four groups here.
    ''' RetryMXError logs only the number, so these names are how a logged code is read. They are
    ''' declared with no access keyword inside a Module, so they are Private and visible only within
    ''' this module's partial parts.
    ''' </summary>
    Const ILLEGAL_DATA_ADDRESS = 1002
    Const ILLEGAL_DATA_VALUE = 1003
    Const SLAVE_DEVICE_FAILURE = 1004
    Const SLAVE_DEVICE_BUSY = 1006

    '----- EIO Error -----
    Const EIO_TIME_OUT = 2001
    Const EIO_INIT_SOCKETS_FAIL = 2002
    Const EIO_CREATING_SOCKET_ERROR = 2003
    Const EIO_RESPONSE_BAD = 2004
    Const EIO_SOCKET_DISCONNECT = 2005
    Const PROTOCOL_TYPE_ERROR = 2006

    '----- SIO Error -----
    Const SIO_OPEN_FAIL = 3001
    Const SIO_TIME_OUT = 3002
    Const SIO_CLOSE_FAIL = 3003
    Const SIO_PURGE_COMM_FAIL = 3004
    Const SIO_FLUSH_FILE_BUFFERS_FAIL = 3005
    Const SIO_GET_COMM_STATE_FAIL = 3006
    Const SIO_SET_COMM_STATE_FAIL = 3007
    Const SIO_SETUP_COMM_FAIL = 3008
    Const SIO_SET_COMM_TIME_OUT_FAIL = 3009
    Const SIO_CLEAR_COMM_FAIL = 3010
    Const SIO_RESPONSE_BAD = 3011
    Const SIO_TRANSMISSION_MODE_ERROR = 3012

    '----- Common Error -----
    Const PRODUCT_NOT_SUPPORT = 4001
    Const HANDLE_ERROR = 4002
    ''' <summary>
    ''' If the library returns one of these, the channel routines treat it like any other nonzero
    ''' code. They pass it to RetryMXError for logging and retry once; they never raise an exception
    ''' for it.
    ''' </summary>
    Const SLOT_OUT_OF_RANGE = 4003
    Const CHANNEL_OUT_OF_RANGE = 4004
    Const COIL_TYPE_ERROR = 4005
    Const REGISTER_TYPE_ERROR = 4006
    Const FUNCTION_NOT_SUPPORT = 4007
    Const OUTPUT_VALUE_OUT_OF_RANGE = 4008
    Const INPUT_VALUE_OUT_OF_RANGE = 4009

    '----- Serial Port form data bit -----
    Const BIT_5 = 0
    ''' <summary>
    ''' The data-bit values run 0 to 3 for 5 to 8 data bits, so the bit count is value + 5: BIT_7 =
    ''' 2 means 7 bits. Both bits 0 and 1 are in use, so BIT_8 = 3 cannot share them with anything
    ''' else.
    ''' </summary>
    Const BIT_6 = 1
    Const BIT_7 = 2
    Const BIT_8 = 3

    '----- Serial Port form stop bit -----
    Const STOP_1 = 0
    ''' <summary>
    ''' Two stop bits set bit 2 only. STOP_1 is 0, so Or-ing it into a format byte leaves the byte
    ''' unchanged.
    ''' </summary>
    Const STOP_2 = 4

    '----- Serial Port form parity -----
    Const P_EVEN = &H18
    ''' <summary>
    ''' The data-bit, stop-bit and parity values use separate bits: bits 0-1, bit 2 and bits 3-5.
    ''' One of each can be Or-ed into one byte without overlap, so BIT_8 Or STOP_2 Or P_EVEN gives 3
    ''' + 4 + &amp;H18 = &amp;H1F.
    ''' </summary>
    Const P_ODD = &H8
    ''' <summary>
    ''' The parity values differ only in bits 3 to 5: none 0, odd &amp;H8, even &amp;H18, mark
    ''' &amp;H28, space &amp;H38. Every value except none has bit 3 set, and And &amp;H38 extracts
    ''' the parity part from a combined format byte.
    ''' </summary>
    Const P_SPC = &H38
    Const P_MRK = &H28
    Const P_NONE = &H0

    '----- Check Connection -----
    Const CHECK_CONNECTION_OK = &H0
    Const CHECK_CONNECTION_FAIL = &H1
    Const CHECK_CONNECTION_TIME_OUT = &H2

    '----- Host Status -----
    Const NORMAL_OPERATION = 0
    Const BUS_STANDYBY = 1
    Const BUS_COMMUNICATION_FAULT = 2
    Const SLOT_CONFIGURATION_FAILED = 3
    Const NO_EXPANSION_SLOT = 4

    '----- Field Power Status -----
    Const FIELD_POWER_ON = 0
    Const FIELD_POWER_OFF = 1

    '----- Watch Dog Status -----
    Const WATCHDOG_NO_ERROR = 0
    Const WATCHDOG_ERROR = 1

    '----- Safe Actions -----
    Const SAFE_VALUE = 0
    Const HOLD_LAST_STATE = 1
    Const LOW_LIMIT = 2
    Const HIGH_LIMIT = 3


    '----- Operation Fuctions -----
    Const PROTOCOL_TCP = 1  'Protocol TCP
    ''' <summary>
    ''' These Integer constants convert implicitly to the UInteger nProtocol parameters of the
    ''' Message_Start and Message_Stop declarations below.
    ''' </summary>
    Const PROTOCOL_UDP = 2  'Protocol UDP
    ''' <summary>
    ''' 502 is the registered Modbus/TCP port.
    ''' </summary>
    Const MXPORT = 502      'Modbus Port
    ''' <summary>
    ''' This is an Integer constant that widens without loss to the UInteger timeout parameters of
    ''' the connect calls.
    ''' </summary>
    Const MXTIMEOUT = 60000

    ''' <summary>
    ''' Every routine in this module shares this field, and every library call overwrites it. Each
    ''' thread has its own copy, so a routine tests the result of its own call even while another
    ''' thread does I/O. It is declared Long while the library returns Integer, so any return code
    ''' fits.
    ''' </summary>
    <ThreadStatic> Private nRet As Long

    ''' <summary>
    ''' Module lists for digital input, digital output, analog output and analog input, in scan
    ''' order, filled by ReadModuleInfo. Until that has run they are Nothing, and the channel
    ''' routines below throw NullReferenceException when they index them. Each entry packs adapter
    ''' and slot as Slot + adapter * 100.
    ''' </summary>
    Private DInpModule As Integer()
    ''' <summary>
    ''' Read by MXWriteOutputChannel, MXWriteOutputs, MXReadOutputChannel and MXReadOutputs, all of
    ''' which split channels eight per module.
    ''' </summary>
    Private DOutModule As Integer()
    ''' <summary>
    ''' Read only by MXWriteAnalogOutput, which splits channels four per module, unlike the eight
    ''' per module used with the other three lists.
    ''' </summary>
    Private AOutModule As Integer()
    ''' <summary>
    ''' Read only by MXReadAnalogInputChannel, one channel per call and without the dvFabList lock
    ''' that the digital single-channel routines take.
    ''' </summary>
    Private AInpModule As Integer()

    ''' <summary>
    ''' Sequential layout with Pack 1 places the fields back to back with no padding, for a total of
    ''' 5457 bytes. The layout has to match the native record byte for byte. Reordering, resizing or
    ''' retyping any field shifts every field after it.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure _IOLOGIKSTRUCT
        ''' <summary>
        ''' ByValTStr stores the string inline in exactly 4 bytes rather than as a pointer, so the
        ''' offsets of all later fields depend on this size.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=4)> _
        Public BytMagic As String
        ''' <summary>
        ''' wVersion starts at offset 4, right after the 4 magic bytes. Pack 1 leaves each UShort
        ''' wherever it falls, unaligned, as wMsgSubType is at offset 21.
        ''' </summary>
        Public wVersion As UShort
        ''' <summary>
        ''' wLength at offsets 6 to 7 and wHWID at 8 to 9 are read as UShorts in the machine's byte
        ''' order.
        ''' </summary>
        Public wLength As UShort
        Public wHWID As UShort
        ''' <summary>
        ''' Each ByValArray field must hold exactly SizeConst elements when marshaled to native
        ''' memory. A shorter or longer array makes the marshaler throw ArgumentException.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4, ArraySubType:=UnmanagedType.U1)> _
        Public dwSrcIP As Byte()
        ''' <summary>
        ''' dwSrcIP above is four separate bytes at offsets 10 to 13, not one UInteger, so its bytes
        ''' stay in the order the native record stores them. BytSrcMAC follows at offsets 14 to 19.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=6, ArraySubType:=UnmanagedType.U1)> _
        Public BytSrcMAC As Byte()
        ''' <summary>
        ''' Offset 20, a single byte between the MAC and the UShort at offset 21.
        ''' </summary>
        Public BytMsgType As Byte
        Public wMsgSubType As UShort
        ''' <summary>
        ''' The date and time fields fill offsets 23 to 31. wYear takes two bytes, month, day, hour,
        ''' minute and second take one byte each, and wMSec takes the last two.
        ''' </summary>
        Public wYear As UShort
        Public BytMonth As Byte
        Public BytDay As Byte
        Public BytHour As Byte
        Public BytMin As Byte
        Public BytSec As Byte
        Public wMSec As UShort
        ''' <summary>
        ''' Offset 32, followed by the 16-byte BytLastCh at offsets 33 to 48.
        ''' </summary>
        Public BytLastSlot As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16, ArraySubType:=UnmanagedType.U1)> _
        Public BytLastCh As Byte()
        ''' <summary>
        ''' BytChType runs from offset 49 to 1072. That puts wSlotID at 1073 to 1104 and BytChNumber
        ''' at 1105 to 1232.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1024, ArraySubType:=UnmanagedType.U1)> _
        Public BytChType As Byte()
        ''' <summary>
        ''' 16 UShort entries take 32 bytes.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16, ArraySubType:=UnmanagedType.U2)> _
        Public wSlotID As UShort()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=128, ArraySubType:=UnmanagedType.U1)> _
        Public BytChNumber As Byte()
        ''' <summary>
        ''' 1024 entries of 4 bytes each take 4096 bytes, the largest part of the record.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1024, ArraySubType:=UnmanagedType.Struct)> _
        Public dwChValue As _ANALOG_VAL()
        ''' <summary>
        ''' BytChLocked starts at offset 5329, after the dwChValue bytes at 1233 to 5328, and ends
        ''' at 5456, the last byte of the 5457.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=128, ArraySubType:=UnmanagedType.U1)> _
        Public BytChLocked As Byte()
    End Structure


    ''' <summary>
    ''' All value fields start at offset 0, so iVal, fVal and the four bytes are views of the same 4
    ''' bytes, and writing one changes the others. On little-endian x86, fVal = 1.0 reads back as
    ''' iVal = &amp;H3F800000, with BytVal_3 = &amp;H3F and BytVal_0 = 0.
    ''' </summary>
    <StructLayout(LayoutKind.Explicit, Pack:=1, Size:=4)> _
    Public Structure _ANALOG_VAL
        ''' <summary>
        ''' Nothing in the structure records which view holds meaning. A reader has to know whether
        ''' the native side stored an integer or a float: the four bytes that read as iVal = 1 read
        ''' as a tiny denormal fVal of about 1.4E-45.
        ''' </summary>
        <FieldOffset(0)> Public iVal As UInteger
        <FieldOffset(0)> Public fVal As Single
        ''' <summary>
        ''' The byte views follow storage order. On little-endian x86, iVal = &amp;H01020304 gives
        ''' BytVal_0 = 4, BytVal_1 = 3, BytVal_2 = 2 and BytVal_3 = 1.
        ''' </summary>
        <FieldOffset(0)> Public BytVal_0 As Byte
        <FieldOffset(1)> Public BytVal_1 As Byte
        <FieldOffset(2)> Public BytVal_2 As Byte
        <FieldOffset(3)> Public BytVal_3 As Byte
    End Structure

    ''' <summary>
    ''' 10 bytes with Pack 1: six MAC bytes, then the 4-byte handle.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure _ACTDEV_IO
        ''' <summary>
        ''' BytSrcMAC takes offsets 0 to 5 and iHandle takes 6 to 9. With Pack 1 the Integer is not
        ''' four-byte aligned, and the native record must match that.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=6, ArraySubType:=UnmanagedType.U1)> _
        Public BytSrcMAC As Byte()
        ''' <summary>
        ''' Same Integer type as the hConnection parameters of the declarations below, so it can be
        ''' passed to them without conversion.
        ''' </summary>
        Public iHandle As Integer
    End Structure

    ''' <summary>
    ''' With Pack 1 each entry is 2 + 16 + 6 + 16 + 6 + 1 = 47 bytes, with no padding between
    ''' fields.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure _MODULE_LIST
        ''' <summary>
        ''' nModuleID takes offsets 0 to 1, and the first address and MAC pair follows at offsets 2
        ''' to 23.
        ''' </summary>
        Public nModuleID As UShort

        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16, ArraySubType:=UnmanagedType.U1)> _
        Public szModuleIP As Byte()

        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=6, ArraySubType:=UnmanagedType.U1)> _
        Public szMAC As Byte()

        ''' <summary>
        ''' The second address and MAC pair repeats the layout of the first at offsets 24 to 39 and
        ''' 40 to 45.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16, ArraySubType:=UnmanagedType.U1)> _
        Public szModuleIP1 As Byte()

        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=6, ArraySubType:=UnmanagedType.U1)> _
        Public szMAC1 As Byte()

        ''' <summary>
        ''' The last byte, at offset 46, closes the 47-byte entry.
        ''' </summary>
        Public bytLanUse As Byte

    End Structure

    ''' <summary>
    ''' Native code keeps the function pointer made from a delegate of this type. Managed code must
    ''' keep the delegate instance referenced for as long as the library may call it. Otherwise the
    ''' garbage collector can reclaim it and the next callback jumps into freed memory.
    ''' </summary>
    Public Delegate Sub pfnCALLBACK(ByVal bytData As IntPtr, ByVal wSize As UShort)

    ''' <summary>
    ''' _IOLOGIKSTRUCT holds arrays and a string, so it is not blittable. For each callback the
    ''' marshaler builds the managed structure, with its arrays and string, from the 5457 native
    ''' bytes.
    ''' </summary>
    Public Delegate Sub pfnTagDataCALLBACK(ByRef ios As _IOLOGIKSTRUCT, ByRef wMutex As UShort)


    ''' <summary>
    ''' Connection handle passed to every library call in this module. MXdisconnect closes it.
    ''' </summary>
    Dim iHConnection As Integer

    Public MoxaIPAddr As String = "192.168.42.3"

    '=========================================================================================
    '== modMoxa
    '== Moxa I/O Card
    '== Inits and responds to the Moxa I/O Card.
    '=========================================================================================

    Public Declare Function MXSIO_OpenCommport Lib "MXIO_NET.dll" (sCommport As Byte(), nBaudrate As UInteger, bytDataFormat As Byte, nTimeOut As UInteger, ByRef hCommport As Integer) As Integer
    ''' <summary>
    ''' A parameter with neither ByVal nor ByRef is passed ByVal in VB.NET. So hCommport here, and
    ''' the handles in the next two declarations, go by value just like the explicitly marked ones.
    ''' </summary>
    Public Declare Function MXSIO_CloseCommport Lib "MXIO_NET.dll" (hCommport As Integer) As Integer
    ''' <summary>
    ''' Takes an open port handle by value and returns a second handle by reference. bytUnitID and
    ''' bytTransmissionMode are single bytes, so an Integer argument above 255 throws
    ''' OverflowException at the call under VB's default overflow checks.
    ''' </summary>
    Public Declare Function MXSIO_Connect Lib "MXIO_NET.dll" (hCommport As Integer, ByVal bytUnitID As Byte, ByVal bytTransmissionMode As Byte, ByRef hConnection As Integer) As Integer
    Public Declare Function MXSIO_Disconnect Lib "MXIO_NET.dll" (hConnection As Integer) As Integer
    Public Declare Function MXEIO_Init Lib "MXIO_NET.dll" () As Integer
    ''' <summary>
    ''' Declared as a Sub, so there is no status to test after it; MXdisconnect calls it without any
    ''' check.
    ''' </summary>
    Public Declare Sub MXEIO_Exit Lib "MXIO_NET.dll" ()
    ''' <summary>
    ''' hConnection is ByRef and receives the handle that the other calls take.
    ''' </summary>
    Public Declare Function MXEIO_Connect Lib "MXIO_NET.dll" (ByVal szIP As Byte(), ByVal iPort As UShort, ByVal nTimeOut As UInteger, ByRef hConnection As Integer) As Integer
    ''' <summary>
    ''' hConnection goes by value, so closing a handle leaves the caller's variable holding the old
    ''' number.
    ''' </summary>
    Public Declare Function MXEIO_Disconnect Lib "MXIO_NET.dll" (ByVal hConnection As Integer) As Integer
    ''' <summary>
    ''' Status arrives two ways: the Integer result of the call and bytStatus by reference. The
    ''' CHECK_CONNECTION_ constants above are 0 to 2, within Byte range, so they compare directly
    ''' with bytStatus.
    ''' </summary>
    Public Declare Function MXEIO_CheckConnection Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal nTimeOut As UInteger, ByRef bytStatus As Byte) As Integer
    Public Declare Function MXIO_GetDllVersion Lib "MXIO_NET.dll" () As Integer
    Public Declare Function MXIO_GetDllBuildDate Lib "MXIO_NET.dll" () As Integer

    ''' <summary>
    ''' iType is UShort. ReadModuleInfo passes an Integer variable, which VB narrows on the way in
    ''' and copies back on return.
    ''' </summary>
    Public Declare Function MXIO_GetModuleType Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByRef iType As UShort) As Integer
    ''' <summary>
    ''' Array parameters carry only a reference to the managed array and no length, so the native
    ''' side cannot tell how big bytRevision is. The caller allocates it before the call, and
    ''' passing Nothing hands the library a null pointer.
    ''' </summary>
    Public Declare Function MXIO_ReadFirmwareRevision Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytRevision As Byte()) As Integer
    Public Declare Function MXIO_ReadFirmwareDate Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal iDate As UShort()) As Integer
    Public Declare Function MXIO_Restart Lib "MXIO_NET.dll" (ByVal hConnection As Integer) As Integer
    Public Declare Function MXIO_Reset Lib "MXIO_NET.dll" (ByVal hConnection As Integer) As Integer

    ''' <summary>
    ''' Coil access counts in UShort units, so start and count reach 65535. The slot-based channel
    ''' calls, by contrast, take Byte counts.
    ''' </summary>
    Public Declare Function MXIO_ReadCoils Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytCoilType As Byte, ByVal iStartCoil As UShort, ByVal iCount As UShort, ByVal bytcoils As Byte()) As Integer
    ''' <summary>
    ''' Unlike MXIO_ReadCoils, this takes no coil-type byte. The order is handle, start, count,
    ''' buffer.
    ''' </summary>
    Public Declare Function MXIO_WriteCoils Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal iwStartCoil As UShort, ByVal iCount As UShort, ByVal bytcoils As Byte()) As Integer
    ''' <summary>
    ''' iRegister has UShort elements, one per 16-bit register, and iCount gives how many are read.
    ''' </summary>
    Public Declare Function MXIO_ReadRegs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytRegisterType As Byte, ByVal iStartRegister As UShort, ByVal iCount As UShort, ByVal iRegister As UShort()) As Integer
    Public Declare Function MXIO_WriteRegs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal iStartRegister As UShort, ByVal iCount As UShort, ByVal iRegister As UShort()) As Integer
    ''' <summary>
    ''' nValue comes back by reference as one bit per channel. MXReadInputs calls this with start 0
    ''' and count 8 and reads channel n from (nValue &gt;&gt; n) And 1, so nValue = 6 means channels
    ''' 1 and 2 are on. A 32-bit mask has no room for a count above 32.
    ''' </summary>
    Public Declare Function DI_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    ''' <summary>
    ''' Returns a single channel in bytValue. MXReadInputChannel treats only 1 as on.
    ''' </summary>
    Public Declare Function DI_Read Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByRef bytValue As Byte) As Integer
    ''' <summary>
    ''' Same mask layout as DI_Reads. MXReadOutputs decodes it into Output_Array the same way
    ''' MXReadInputs decodes DI_Reads into Input_Array.
    ''' </summary>
    Public Declare Function DO_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    ''' <summary>
    ''' nValue carries one bit per channel, with bit 0 being bytStartChannel, as MXWriteOutputs
    ''' builds it.
    ''' </summary>
    Public Declare Function DO_Writes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    ''' <summary>
    ''' bytValue comes back by reference. MXReadOutputChannel clears it before the call and stores
    ''' True only when it reads 1.
    ''' </summary>
    Public Declare Function DO_Read Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByRef bytValue As Byte) As Integer
    ''' <summary>
    ''' Writes one channel per call with a Byte state. MXWriteOutputChannel uses this form, while
    ''' MXWriteOutputs sets all eight channels of a module in a single DO_Writes call.
    ''' </summary>
    Public Declare Function DO_Write Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByVal bytValue As Byte) As Integer
    ''' <summary>
    ''' Safe values come in two encodings. This form packs one bit per channel into a UInteger,
    ''' while the _W forms below pass an array with one UShort per channel.
    ''' </summary>
    Public Declare Function DO_GetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function DO_SetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function DO_GetSafeValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByRef bytValue As Byte) As Integer
    Public Declare Function DO_SetSafeValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByVal bytValue As Byte) As Integer
    ''' <summary>
    ''' The _W forms use a UShort array, one element per channel, instead of a bit mask. The Get
    ''' form therefore needs bytCount elements allocated before it can fill them.
    ''' </summary>
    Public Declare Function DO_GetSafeValues_W Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function DO_SetSafeValues_W Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    ''' <summary>
    ''' Array forms read or fill bytCount elements, so the array passed must be at least that long.
    ''' </summary>
    Public Declare Function AI_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function AI_Read Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByRef dValue As Double) As Integer
    ''' <summary>
    ''' The bulk raw form fills a UShort array. MXReadAnalogInputChannel reads one channel at a time
    ''' through AI_ReadRaw instead, so reading eight analog inputs takes eight calls.
    ''' </summary>
    Public Declare Function AI_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    ''' <summary>
    ''' Returns the unscaled count. MXReadAnalogInputChannel does the scaling in managed code.
    ''' </summary>
    Public Declare Function AI_ReadRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByRef iValue As UShort) As Integer
    Public Declare Function AO_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    ''' <summary>
    ''' Array form taking bytCount Doubles. MXWriteAnalogOutput writes one channel per call through
    ''' AO_Write instead.
    ''' </summary>
    Public Declare Function AO_Writes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function AO_Read Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByRef dValue As Double) As Integer
    Public Declare Function AO_Write Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByVal dValue As Double) As Integer
    Public Declare Function AO_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function AO_WriteRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function AO_ReadRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByRef iValue As UShort) As Integer
    Public Declare Function AO_WriteRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByVal iValue As UShort) As Integer
    Public Declare Function AO_GetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function AO_SetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function AO_GetSafeValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByRef dValue As Double) As Integer
    Public Declare Function AO_SetSafeValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByVal dValue As Double) As Integer
    Public Declare Function AO_GetSafeRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function AO_SetSafeRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function AO_GetSafeRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByRef iValue As UShort) As Integer
    Public Declare Function AO_SetSafeRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByVal iValue As UShort) As Integer
    ''' <summary>
    ''' The slot-based RTD_ and TC_ calls mirror the AI_ signatures: bytSlot second, Double for the
    ''' value form and UShort for the raw form.
    ''' </summary>
    Public Declare Function RTD_Read Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByRef dValue As Double) As Integer
    Public Declare Function RTD_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function RTD_ReadRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByRef iValue As UShort) As Integer
    Public Declare Function RTD_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    ''' <summary>
    ''' Calls named with 2K take no bytSlot, so channel numbers go straight to the connected unit.
    ''' The slot packing in DInpModule and the other lists plays no part in them.
    ''' </summary>
    Public Declare Function RTD2K_ResetMin Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte) As Integer
    Public Declare Function RTD2K_ResetMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function RTD2K_ResetMax Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte) As Integer
    Public Declare Function RTD2K_ResetMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function RTD2K_ReadMinRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function RTD2K_ReadMinRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function RTD2K_ReadMaxRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iValue As UShort) As Integer
    Public Declare Function RTD2K_ReadMaxRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function RTD2K_ReadMin Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef dValue As Double) As Integer
    Public Declare Function RTD2K_ReadMax Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef dValue As Double) As Integer
    Public Declare Function RTD2K_ReadMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function RTD2K_ReadMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function RTD2K_GetChannelStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef bytStatus As Byte) As Integer
    Public Declare Function RTD2K_SetChannelStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytStatus As Byte) As Integer
    Public Declare Function RTD2K_GetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nStatus As UInteger) As Integer
    Public Declare Function RTD2K_SetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nStatus As UInteger) As Integer
    Public Declare Function RTD2K_GetSensorType Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iSensorType As UShort) As Integer
    Public Declare Function RTD2K_SetSensorType Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal iSensorType As UShort) As Integer
    Public Declare Function RTD2K_GetSensorTypes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iSensorType As UShort()) As Integer
    Public Declare Function RTD2K_SetSensorTypes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iSensorType As UShort()) As Integer
    Public Declare Function RTD2K_GetEngUnit Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iEngUnit As UShort) As Integer
    Public Declare Function RTD2K_SetEngUnit Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal iEngUnit As UShort) As Integer
    Public Declare Function RTD2K_GetEngUnits Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iEngUnit As UShort()) As Integer
    Public Declare Function RTD2K_SetEngUnits Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iEngUnit As UShort()) As Integer
    Public Declare Function RTD2K_GetMathPar Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iMathPar As UShort) As Integer
    Public Declare Function RTD2K_SetMathPar Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal iMathPar As UShort) As Integer
    Public Declare Function RTD2K_GetMathPars Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMathPar As UShort()) As Integer
    Public Declare Function RTD2K_SetMathPars Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMathPar As UShort()) As Integer
    ''' <summary>
    ''' bytChCount tells the native side how many entries of bytChnIdx to use. The array carries no
    ''' length across the call, so it must hold at least that many.
    ''' </summary>
    Public Declare Function RTD2K_SetChnAvg Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytChnIdx As Byte(), ByVal bytChCount As Byte) As Integer
    Public Declare Function RTD2K_SetChnDev Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytChMinued As Byte, ByVal bytChSub As Byte) As Integer
    ''' <summary>
    ''' The TC_ calls keep bytSlot in second place, like DI_ and AO_, whereas the TC2K_ calls below
    ''' have no slot at all. The two families cannot be swapped by argument position.
    ''' </summary>
    Public Declare Function TC_Read Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByRef dValue As Double) As Integer
    Public Declare Function TC_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function TC_ReadRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByRef iValue As UShort) As Integer
    Public Declare Function TC_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    ''' <summary>
    ''' Raw values here are UInteger, while the raw forms of TC_ above use UShort. A ByRef variable
    ''' of the wrong width makes VB pass a converted temporary.
    ''' </summary>
    Public Declare Function TC2K_ReadRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function TC2K_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger()) As Integer
    Public Declare Function TC2K_ResetMin Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte) As Integer
    Public Declare Function TC2K_ResetMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function TC2K_ResetMax Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte) As Integer
    Public Declare Function TC2K_ResetMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function TC2K_GetChannelStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef bytStatus As Byte) As Integer
    Public Declare Function TC2K_SetChannelStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytStatus As Byte) As Integer
    Public Declare Function TC2K_GetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nStatus As UInteger) As Integer
    Public Declare Function TC2K_SetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nStatus As UInteger) As Integer
    Public Declare Function TC2K_GetEngUnit Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef wEngUnit As UShort) As Integer
    Public Declare Function TC2K_SetEngUnit Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal wEngUnit As UShort) As Integer
    Public Declare Function TC2K_GetEngUnits Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wEngUnit As UShort()) As Integer
    Public Declare Function TC2K_SetEngUnits Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wEngUnit As UShort()) As Integer
    Public Declare Function TC2K_GetSensorType Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef wSensorType As UShort) As Integer
    Public Declare Function TC2K_SetSensorType Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal wSensorType As UShort) As Integer
    Public Declare Function TC2K_GetSensorTypes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wSensorType As UShort()) As Integer
    Public Declare Function TC2K_SetSensorTypes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wSensorType As UShort()) As Integer
    Public Declare Function TC2K_GetMathPar Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef wMathPar As UShort) As Integer
    Public Declare Function TC2K_SetMathPar Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal wMathPar As UShort) As Integer
    Public Declare Function TC2K_GetMathPars Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wMathPar As UShort()) As Integer
    Public Declare Function TC2K_SetMathPars Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wMathPar As UShort()) As Integer
    Public Declare Function TC2K_ReadMinRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function TC2K_ReadMinRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger()) As Integer
    Public Declare Function TC2K_ReadMaxRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function TC2K_ReadMaxRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger()) As Integer
    Public Declare Function TC2K_ReadMin Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef dValue As Double) As Integer
    Public Declare Function TC2K_ReadMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function TC2K_ReadMax Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef dValue As Double) As Integer
    Public Declare Function TC2K_ReadMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function TC2K_SetChnAvg Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytChnIdx As Byte(), ByVal bytChCount As Byte) As Integer
    Public Declare Function TC2K_SetChnDev Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytChMinued As Byte, ByVal bytChSub As Byte) As Integer
    ''' <summary>
    ''' Safe status is one UShort by reference for the whole unit; the call takes no channel or
    ''' slot.
    ''' </summary>
    Public Declare Function Module2K_GetSafeStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef istatus As UShort) As Integer
    Public Declare Function Module2K_ClearSafeStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer) As Integer
    Public Declare Function Module2K_GetInternalReg Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef wValue As UShort) As Integer
    Public Declare Function Module2K_SetInternalReg Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal wValue As UShort) As Integer
    Public Declare Function Module2K_GetInternalRegs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function Module2K_SetInternalRegs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    ''' <summary>
    ''' The adapter revision comes back as one UShort by reference, while MXIO_ReadFirmwareRevision
    ''' above fills a caller-supplied byte array.
    ''' </summary>
    Public Declare Function Adp4K_ReadFirmwareRevision Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef iRevision As UShort) As Integer
    Public Declare Function Adp4K_ReadFirmwareDate Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal iDate As UShort()) As Integer
    ''' <summary>
    ''' Five status words come back by reference in one call. Passing Integer variables, as
    ''' ReadModuleInfo does for single outputs, makes VB route each one through a UShort temporary
    ''' and copy it back.
    ''' </summary>
    Public Declare Function Adp4K_ReadStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef iBusStatus As UShort, ByRef iFPStatus As UShort, ByRef iEWStatus As UShort, ByRef iESStatus As UShort, ByRef iECStatus As UShort) As Integer
    Public Declare Function Adp4K_ClearStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer) As Integer
    ''' <summary>
    ''' ReadModuleInfo uses the returned amount as the inclusive upper bound of its slot loop.
    ''' </summary>
    Public Declare Function Adp4K_ReadSlotAmount Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef iAmount As UShort) As Integer
    Public Declare Function Adp4K_ReadAlarmedSlot Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef nAlarm As UInteger) As Integer
    ''' <summary>
    ''' The Safe Actions constants above, 0 to 3, fit the UShort action entries these calls take,
    ''' one element per channel from bytStartChannel.
    ''' </summary>
    Public Declare Function DO4K_GetSafeActions Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iAction As UShort()) As Integer
    Public Declare Function DO4K_SetSafeActions Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iAction As UShort()) As Integer
    Public Declare Function DO4K_GetSafeAction Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByRef iAction As UShort) As Integer
    Public Declare Function DO4K_SetSafeAction Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByVal iAction As UShort) As Integer
    Public Declare Function AO4K_GetSafeActions Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iAction As UShort()) As Integer
    Public Declare Function AO4K_SetSafeActions Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iAction As UShort()) As Integer
    Public Declare Function AO4K_GetSafeAction Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByRef iAction As UShort) As Integer
    Public Declare Function AO4K_SetSafeAction Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytChannel As Byte, ByVal iAction As UShort) As Integer
    Public Declare Function DIO2K_GetIOMode Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef bytMode As Byte) As Integer
    Public Declare Function DIO2K_SetIOMode Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytMode As Byte) As Integer
    Public Declare Function DIO2K_GetIOModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nMode As UInteger) As Integer
    Public Declare Function DIO2K_SetIOModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nMode As UInteger) As Integer
    Public Declare Function DI2K_GetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMode As UShort()) As Integer
    Public Declare Function DI2K_SetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMode As UShort()) As Integer
    Public Declare Function DI2K_GetMode Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iMode As UShort) As Integer
    Public Declare Function DI2K_SetMode Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal iMode As UShort) As Integer
    Public Declare Function DI2K_GetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iFilter As UShort()) As Integer
    Public Declare Function DI2K_SetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iFilter As UShort()) As Integer
    Public Declare Function DI2K_GetFilter Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iFilter As UShort) As Integer
    Public Declare Function DI2K_SetFilter Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal iFilter As UShort) As Integer
    Public Declare Function Cnt2K_GetSaveStatusesOnPowerFail Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nMode As UInteger) As Integer
    Public Declare Function Cnt2K_SetSaveStatusesOnPowerFail Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nMode As UInteger) As Integer
    Public Declare Function DO2K_GetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMode As UShort()) As Integer
    Public Declare Function DO2K_SetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMode As UShort()) As Integer
    Public Declare Function DO2K_GetMode Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iMode As UShort) As Integer
    Public Declare Function DO2K_SetMode Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal wMode As UShort) As Integer
    ''' <summary>
    ''' Power-on values use the same one-bit-per-channel UInteger as DO_Writes.
    ''' DO2K_GetPowerOnSeqDelaytimes below uses a UShort array instead, one element per channel.
    ''' </summary>
    Public Declare Function DO2K_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function DO2K_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function DO2K_GetPowerOnValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef bytValue As Byte) As Integer
    Public Declare Function DO2K_SetPowerOnValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytValue As Byte) As Integer
    Public Declare Function DO2K_GetPowerOnSeqDelaytimes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function DO2K_SetPowerOnSeqDelaytimes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    ''' <summary>
    ''' Takes a single channel yet returns into a UShort array, so the caller allocates an array
    ''' even for one channel.
    ''' </summary>
    Public Declare Function RLY2K_GetResetTime Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function RLY2K_CurrentCntRead Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function RLY2K_CurrentCntReads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger()) As Integer
    Public Declare Function RLY2K_ResetCnt Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte) As Integer
    Public Declare Function RLY2K_ResetCnts Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function RLY2K_TotalCntRead Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function RLY2K_TotalCntReads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger()) As Integer
    ''' <summary>
    ''' Counter values come as one full UInteger per channel in an array, unlike the bit masks of
    ''' the digital calls.
    ''' </summary>
    Public Declare Function Cnt2K_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger()) As Integer
    Public Declare Function Cnt2K_Clears Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function Cnt2K_Read Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function Cnt2K_Clear Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte) As Integer
    Public Declare Function Cnt2K_GetOverflows Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nStatus As UInteger) As Integer
    Public Declare Function Cnt2K_ClearOverflows Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function Cnt2K_GetOverflow Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef bytStatus As Byte) As Integer
    Public Declare Function Cnt2K_ClearOverflow Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte) As Integer
    Public Declare Function Cnt2K_GetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iFilter As UShort()) As Integer
    Public Declare Function Cnt2K_SetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iFilter As UShort()) As Integer
    Public Declare Function Cnt2K_GetFilter Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iFilter As UShort) As Integer
    Public Declare Function Cnt2K_SetFilter Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal iFilter As UShort) As Integer
    Public Declare Function Cnt2K_GetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nStatus As UInteger) As Integer
    Public Declare Function Cnt2K_SetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nStatus As UInteger) As Integer
    Public Declare Function Cnt2K_GetStartStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef bytStatus As Byte) As Integer
    Public Declare Function Cnt2K_SetStartStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytStatus As Byte) As Integer
    ''' <summary>
    ''' Trigger types exist here as a packed UInteger and below, in the TriggerTypeWords forms, as
    ''' one UShort per channel.
    ''' </summary>
    Public Declare Function Cnt2K_GetTriggerTypes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nType As UInteger) As Integer
    Public Declare Function Cnt2K_SetTriggerTypes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nType As UInteger) As Integer
    Public Declare Function Cnt2K_GetTriggerType Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef bytType As Byte) As Integer
    Public Declare Function Cnt2K_SetTriggerType Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytType As Byte) As Integer
    Public Declare Function Cnt2K_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function Cnt2K_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function Cnt2K_GetPowerOnValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef bytValue As Byte) As Integer
    Public Declare Function Cnt2K_SetPowerOnValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytValue As Byte) As Integer
    Public Declare Function Cnt2K_GetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function Cnt2K_SetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function Cnt2K_GetSafeValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef bytValue As Byte) As Integer
    Public Declare Function Cnt2K_SetSafeValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytValue As Byte) As Integer
    Public Declare Function Cnt2K_GetTriggerTypeWords Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iType As UShort()) As Integer
    Public Declare Function Cnt2K_SetTriggerTypeWords Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iType As UShort()) As Integer
    Public Declare Function Cnt2K_GetTriggerTypeWord Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iType As UShort) As Integer
    Public Declare Function Cnt2K_SetTriggerTypeWord Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal wType As UShort) As Integer
    ''' <summary>
    ''' High and low widths come in two separate arrays, and both need room for bytCount elements.
    ''' </summary>
    Public Declare Function Pulse2K_GetSignalWidths Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iHiWidth As UShort(), ByVal iLoWidth As UShort()) As Integer
    Public Declare Function Pulse2K_SetSignalWidths Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iHiWidth As UShort(), ByVal iLoWidth As UShort()) As Integer
    Public Declare Function Pulse2K_GetSignalWidth Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iHiWidth As UShort, ByRef iLoWidth As UShort) As Integer
    Public Declare Function Pulse2K_SetSignalWidth Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal iHiWidth As UShort, ByVal iLoWidth As UShort) As Integer
    ''' <summary>
    ''' UInteger arrays hold widths above 65535, which the UShort forms above cannot represent. The
    ''' two families differ only in element type.
    ''' </summary>
    Public Declare Function Pulse2K_GetSignalWidths32 Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iHiWidth As UInteger(), ByVal iLoWidth As UInteger()) As Integer
    Public Declare Function Pulse2K_SetSignalWidths32 Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iHiWidth As UInteger(), ByVal iLoWidth As UInteger()) As Integer
    Public Declare Function Pulse2K_GetSignalWidth32 Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iHiWidth As UInteger, ByRef iLoWidth As UInteger) As Integer
    Public Declare Function Pulse2K_SetSignalWidth32 Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal iHiWidth As UInteger, ByVal iLoWidth As UInteger) As Integer
    Public Declare Function Pulse2K_GetOutputCounts Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nOutputCounts As UInteger()) As Integer
    Public Declare Function Pulse2K_SetOutputCounts Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nOutputCounts As UInteger()) As Integer
    Public Declare Function Pulse2K_GetOutputCount Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef nOutputCount As UInteger) As Integer
    Public Declare Function Pulse2K_SetOutputCount Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal dwOutputCount As UInteger) As Integer
    ''' <summary>
    ''' A single 16-bit UShort mask by reference, so it covers at most 16 channels.
    ''' E1K_Pulse_GetStartStatuses below declares a 32-bit UInteger for the same purpose.
    ''' </summary>
    Public Declare Function Pulse2K_GetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef iValue As UShort) As Integer
    Public Declare Function Pulse2K_SetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort) As Integer
    Public Declare Function Pulse2K_GetStartStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iValue As UShort) As Integer
    Public Declare Function Pulse2K_SetStartStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal iValue As UShort) As Integer
    Public Declare Function Pulse2K_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function Pulse2K_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function Pulse2K_GetPowerOnValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef bytValue As Byte) As Integer
    Public Declare Function Pulse2K_SetPowerOnValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytValue As Byte) As Integer
    Public Declare Function Pulse2K_GetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function Pulse2K_SetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function Pulse2K_GetSafeValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef ByValbytValue As Byte) As Integer
    Public Declare Function Pulse2K_SetSafeValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytValue As Byte) As Integer
    Public Declare Function AI2K_ReadMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function AI2K_ReadMinRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function AI2K_ResetMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function AI2K_ReadMin Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef dValue As Double) As Integer
    Public Declare Function AI2K_ReadMinRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iValue As UShort) As Integer
    Public Declare Function AI2K_ResetMin Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte) As Integer
    Public Declare Function AI2K_ReadMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function AI2K_ReadMaxRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function AI2K_ResetMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function AI2K_ReadMax Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef dValue As Double) As Integer
    Public Declare Function AI2K_ReadMaxRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iValue As UShort) As Integer
    Public Declare Function AI2K_ResetMax Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte) As Integer
    Public Declare Function AI2K_GetRanges Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iRange As UShort()) As Integer
    Public Declare Function AI2K_SetRanges Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iRange As UShort()) As Integer
    Public Declare Function AI2K_GetRange Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iRange As UShort) As Integer
    Public Declare Function AI2K_SetRange Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal iRange As UShort) As Integer
    Public Declare Function AI2K_GetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function AI2K_SetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function AI2K_GetChannelStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iValue As UShort) As Integer
    Public Declare Function AI2K_SetChannelStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal iValue As UShort) As Integer
    Public Declare Function AO2K_GetRanges Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iRange As UShort()) As Integer
    Public Declare Function AO2K_SetRanges Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iRange As UShort()) As Integer
    Public Declare Function AO2K_GetRange Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iRange As UShort) As Integer
    Public Declare Function AO2K_SetRange Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal iRange As UShort) As Integer
    Public Declare Function AO2K_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function AO2K_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function AO2K_GetPowerOnValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef dValue As Double) As Integer
    Public Declare Function AO2K_SetPowerOnValue Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal dValue As Double) As Integer
    Public Declare Function AO2K_GetPowerOnRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function AO2K_SetPowerOnRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function AO2K_GetPowerOnRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByRef iValue As UShort) As Integer
    Public Declare Function AO2K_SetPowerOnRaw Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal iValue As UShort) As Integer

    Public Declare Function Logic2K_GetStartStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef istatus As UShort) As Integer
    Public Declare Function Logic2K_SetStartStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal istatus As UShort) As Integer
    ''' <summary>
    ''' The delegate is marshaled to a native function pointer when this call runs.
    ''' E42_Message_Start, W5K_Message_Start and MXIO_Init_ActiveTag_Ex take the same pfnCALLBACK
    ''' type.
    ''' </summary>
    Public Declare Function Message2K_Start Lib "MXIO_NET.dll" (ByVal nProtocol As UInteger, ByVal iPort As UShort, ByVal nProcAddress As pfnCALLBACK) As Integer
    Public Declare Function Message2K_Stop Lib "MXIO_NET.dll" (ByVal nProtocol As UInteger) As Integer

    Public Declare Function E42_GetInternalRegs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E42_SetInternalRegs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E42_GetIOMapMode Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef iStatus As UShort) As Integer
    Public Declare Function E42_SetIOMapMode Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal iStatus As UShort) As Integer
    Public Declare Function E42_ReadStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef wState As UShort, ByRef wLastErrorCode As UShort) As Integer
    Public Declare Function E42_ClearStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer) As Integer
    ''' <summary>
    ''' Same shape as Adp4K_ReadSlotAmount; ReadModuleInfo uses only the Adp4K form.
    ''' </summary>
    Public Declare Function E42_ReadSlotAmount Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef iAmount As UShort) As Integer
    Public Declare Function E42_AO_GetSafeActions Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iAction As UShort()) As Integer
    Public Declare Function E42_AO_SetSafeActions Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iAction As UShort()) As Integer
    ''' <summary>
    ''' Here power-on values are UShort arrays, while AO2K_GetPowerOnValues above passes Doubles.
    ''' This form also takes a slot, which the AO2K_ form does not.
    ''' </summary>
    Public Declare Function E42_AO_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E42_AO_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E42_Message_Start Lib "MXIO_NET.dll" (ByVal nProtocol As UInteger, ByVal iPort As UShort, ByVal nProcAddress As pfnCALLBACK) As Integer
    Public Declare Function E42_Message_Stop Lib "MXIO_NET.dll" (ByVal nProtocol As UInteger) As Integer
    Public Declare Function E42_Logic_GetStartStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef iStatus As UShort) As Integer
    Public Declare Function E42_Logic_SetStartStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal iStatus As UShort) As Integer
    Public Declare Function E42_ReadFirmwareRevision Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytRevision As Byte()) As Integer
    Public Declare Function E42_ReadFirmwareDate Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal iDate As UShort()) As Integer
    Public Declare Function E42_DI_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function E42_DO_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function E42_DO_Writes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function E42_AI_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E42_AI_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E42_AO_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E42_AO_Writes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E42_AO_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E42_AO_WriteRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E42_AO_GetFaultValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E42_AO_SetFaultValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E42_RTD_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E42_RTD_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E42_TC_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E42_TC_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    ''' <summary>
    ''' Digital safe actions here are packed into one UInteger, while E42_AO_GetSafeActions above
    ''' uses a UShort array with one element per channel.
    ''' </summary>
    Public Declare Function E42_DO_GetSafeActions Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nAction As UInteger) As Integer
    Public Declare Function E42_DO_SetSafeActions Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nAction As UInteger) As Integer
    Public Declare Function E42_DO_GetFaultValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function E42_DO_SetFaultValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function E42_DO_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function E42_DO_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    ''' <summary>
    ''' FilePath is a Byte array, so the caller encodes the path before the call; Declare's string
    ''' conversion does not apply to it.
    ''' </summary>
    Public Declare Function E42_Modbus_List Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal FilePath As Byte()) As Integer
    Public Declare Function E42_RTD_GetEngUnit Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByRef iEngUnit As UShort) As Integer
    Public Declare Function E42_RTD_SetEngUnit Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal iEngUnit As UShort) As Integer
    Public Declare Function E42_RTD_GetSensorType Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByRef iSensorType As UShort) As Integer
    Public Declare Function E42_RTD_SetSensorType Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal iSensorType As UShort) As Integer
    Public Declare Function E42_TC_GetEngUnit Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByRef iEngUnit As UShort) As Integer
    Public Declare Function E42_TC_SetEngUnit Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal iEngUnit As UShort) As Integer
    Public Declare Function E42_TC_GetSensorType Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByRef iSensorType As UShort) As Integer
    Public Declare Function E42_TC_SetSensorType Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByVal iSensorType As UShort) As Integer
    Public Declare Function E42_GetWorkInternalRegs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E42_SetWorkInternalRegs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer

    ''' <summary>
    ''' Same first four parameters as MXEIO_Connect, plus a MAC address byte array; the handle still
    ''' comes back through ByRef hConnection.
    ''' </summary>
    Public Declare Function MXEIO_W5K_Connect Lib "MXIO_NET.dll" (ByVal szIP As Byte(), ByVal iPort As UShort, ByVal nTimeOut As UInteger, ByRef hConnection As Integer, ByVal szMACAddr As Byte()) As Integer
    Public Declare Function W5K_DI_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function W5K_DI_GetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMode As UShort()) As Integer
    Public Declare Function W5K_DI_SetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMode As UShort()) As Integer
    Public Declare Function W5K_DI_GetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iFilter As UShort()) As Integer
    Public Declare Function W5K_DI_SetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iFilter As UShort()) As Integer
    Public Declare Function W5K_Cnt_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger()) As Integer
    Public Declare Function W5K_Cnt_Clears Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function W5K_Cnt_GetOverflows Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nStatus As UInteger) As Integer
    Public Declare Function W5K_Cnt_ClearOverflows Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function W5K_Cnt_GetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iFilter As UShort()) As Integer
    Public Declare Function W5K_Cnt_SetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iFilter As UShort()) As Integer
    Public Declare Function W5K_Cnt_GetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nStatus As UInteger) As Integer
    Public Declare Function W5K_Cnt_SetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nStatus As UInteger) As Integer
    Public Declare Function W5K_Cnt_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function W5K_Cnt_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function W5K_Cnt_GetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function W5K_Cnt_SetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function W5K_Cnt_GetTriggerTypeWords Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iType As UShort()) As Integer
    Public Declare Function W5K_Cnt_SetTriggerTypeWords Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iType As UShort()) As Integer
    Public Declare Function W5K_Cnt_GetSaveStatusesOnPowerFail Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nMode As UInteger) As Integer
    Public Declare Function W5K_Cnt_SetSaveStatusesOnPowerFail Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nMode As UInteger) As Integer
    Public Declare Function W5K_DO_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function W5K_DO_Writes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function W5K_DO_GetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function W5K_DO_SetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function W5K_DO_GetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMode As UShort()) As Integer
    Public Declare Function W5K_DO_SetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMode As UShort()) As Integer
    Public Declare Function W5K_DO_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function W5K_DO_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function W5K_Pulse_GetSignalWidths32 Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iHiWidth As UInteger(), ByVal iLoWidth As UInteger()) As Integer
    Public Declare Function W5K_Pulse_SetSignalWidths32 Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iHiWidth As UInteger(), ByVal iLoWidth As UInteger()) As Integer
    Public Declare Function W5K_Pulse_GetOutputCounts Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nOutputCounts As UInteger()) As Integer
    Public Declare Function W5K_Pulse_SetOutputCounts Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nOutputCounts As UInteger()) As Integer
    Public Declare Function W5K_Pulse_GetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef iValue As UShort) As Integer
    Public Declare Function W5K_Pulse_SetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort) As Integer
    Public Declare Function W5K_Pulse_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function W5K_Pulse_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function W5K_Pulse_GetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function W5K_Pulse_SetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function W5K_DIO_GetIOModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nMode As UInteger) As Integer
    Public Declare Function W5K_DIO_SetIOModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nMode As UInteger) As Integer
    Public Declare Function W5K_AI_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function W5K_AI_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function W5K_AI_ReadMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function W5K_AI_ReadMinRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function W5K_AI_ResetMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function W5K_AI_ReadMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function W5K_AI_ReadMaxRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function W5K_AI_ResetMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function W5K_AI_GetRanges Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iRange As UShort()) As Integer
    Public Declare Function W5K_AI_SetRanges Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iRange As UShort()) As Integer
    Public Declare Function W5K_AI_GetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function W5K_AI_SetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function W5K_RLY_GetResetTime Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function W5K_RLY_TotalCntReads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger()) As Integer
    Public Declare Function W5K_RLY_CurrentCntReads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger()) As Integer
    Public Declare Function W5K_RLY_ResetCnts Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function W5K_Logic_GetStartStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef istatus As UShort) As Integer
    Public Declare Function W5K_Logic_SetStartStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal istatus As UShort) As Integer
    Public Declare Function W5K_Message_Start Lib "MXIO_NET.dll" (ByVal nProtocol As UInteger, ByVal iPort As UShort, ByVal nProcAddress As pfnCALLBACK) As Integer
    Public Declare Function W5K_Message_Stop Lib "MXIO_NET.dll" (ByVal nProtocol As UInteger) As Integer
    Public Declare Function W5K_GetInternalRegs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function W5K_SetInternalRegs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function W5K_GetSafeStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef istatus As UShort) As Integer
    Public Declare Function W5K_ClearSafeStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer) As Integer
    Public Declare Function W5K_GetCallerID Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function W5K_SetCallerID Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function W5K_GetGprsSignal Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef wSignal As UShort) As Integer
    ''' <summary>
    ''' wDeviceCount comes back by reference here and is passed by value to W5K_GetOpcDevicesInfo.
    ''' By signature, the count from this call sizes the request of the next, whose szDeviceInfo
    ''' buffer the caller allocates.
    ''' </summary>
    Public Declare Function W5K_ListOpcDevices Lib "MXIO_NET.dll" (ByVal szIP As Byte(), ByVal nTimeOut As UInteger, ByRef wDeviceCount As UShort) As Integer
    Public Declare Function W5K_GetOpcDevicesInfo Lib "MXIO_NET.dll" (ByVal szIP As Byte(), ByVal nTimeOut As UInteger, ByVal wDeviceCount As UShort, ByVal szDeviceInfo As Byte()) As Integer
    Public Declare Function W5K_GetOpcHostName Lib "MXIO_NET.dll" (ByVal szIP As Byte(), ByVal nTimeOut As UInteger, ByVal szAliasName As Byte()) As Integer

    ''' <summary>
    ''' Adds a password byte array after the handle. Like szIP, it is raw bytes that the caller
    ''' encodes.
    ''' </summary>
    Public Declare Function MXEIO_E1K_Connect Lib "MXIO_NET.dll" (ByVal szIP As Byte(), ByVal iPort As UShort, ByVal nTimeOut As UInteger, ByRef hConnection As Integer, ByVal szPassword As Byte()) As Integer

    ''' <summary>
    ''' E1K_ calls, like W5K_ and R1K_, take no bytSlot; the start channel follows the handle
    ''' directly.
    ''' </summary>
    Public Declare Function E1K_DI_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function E1K_DI_GetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMode As UShort()) As Integer
    Public Declare Function E1K_DI_SetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMode As UShort()) As Integer
    Public Declare Function E1K_DI_GetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iFilter As UShort()) As Integer
    Public Declare Function E1K_DI_SetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iFilter As UShort()) As Integer
    Public Declare Function E1K_Cnt_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger()) As Integer
    Public Declare Function E1K_Cnt_Clears Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function E1K_Cnt_GetOverflows Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nStatus As UInteger) As Integer
    Public Declare Function E1K_Cnt_ClearOverflows Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function E1K_Cnt_GetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iFilter As UShort()) As Integer
    Public Declare Function E1K_Cnt_SetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iFilter As UShort()) As Integer
    Public Declare Function E1K_Cnt_GetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nStatus As UInteger) As Integer
    Public Declare Function E1K_Cnt_SetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nStatus As UInteger) As Integer
    Public Declare Function E1K_Cnt_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function E1K_Cnt_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function E1K_Cnt_GetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function E1K_Cnt_SetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function E1K_Cnt_GetTriggerTypeWords Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iType As UShort()) As Integer
    Public Declare Function E1K_Cnt_SetTriggerTypeWords Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iType As UShort()) As Integer
    Public Declare Function E1K_Cnt_GetSaveStatusesOnPowerFail Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nMode As UInteger) As Integer
    Public Declare Function E1K_Cnt_SetSaveStatusesOnPowerFail Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nMode As UInteger) As Integer
    Public Declare Function E1K_DO_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function E1K_DO_Writes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function E1K_DO_GetSafeValues_W Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E1K_DO_SetSafeValues_W Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E1K_DO_GetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMode As UShort()) As Integer
    Public Declare Function E1K_DO_SetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMode As UShort()) As Integer
    Public Declare Function E1K_DO_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function E1K_DO_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function E1K_DO_GetPowerOnSeqDelaytimes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E1K_DO_SetPowerOnSeqDelaytimes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E1K_Pulse_GetSignalWidths Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iHiWidth As UShort(), ByVal iLoWidth As UShort()) As Integer
    Public Declare Function E1K_Pulse_SetSignalWidths Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iHiWidth As UShort(), ByVal iLoWidth As UShort()) As Integer
    Public Declare Function E1K_Pulse_GetOutputCounts Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nOutputCounts As UInteger()) As Integer
    Public Declare Function E1K_Pulse_SetOutputCounts Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nOutputCounts As UInteger()) As Integer
    Public Declare Function E1K_Pulse_GetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef iValue As UInteger) As Integer
    Public Declare Function E1K_Pulse_SetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UInteger) As Integer
    Public Declare Function E1K_Pulse_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function E1K_Pulse_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function E1K_Pulse_GetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger) As Integer
    Public Declare Function E1K_Pulse_SetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger) As Integer
    Public Declare Function E1K_DIO_GetIOModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nMode As UInteger) As Integer
    Public Declare Function E1K_AI_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E1K_AI_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E1K_AI_ReadMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E1K_AI_ReadMinRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E1K_AI_ResetMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function E1K_AI_ReadMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E1K_AI_ReadMaxRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E1K_AI_ResetMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function E1K_AI_GetRanges Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iRange As UShort()) As Integer
    Public Declare Function E1K_AI_GetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E1K_AI_SetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E1K_RLY_TotalCntReads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger()) As Integer
    Public Declare Function E1K_GetSafeStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef istatus As UShort) As Integer
    Public Declare Function E1K_ClearSafeStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer) As Integer


    Public Declare Function E42_ClearSafeStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer) As Integer
    Public Declare Function W5K_ReadStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef wState As UShort, ByRef wLastErrorCode As UShort) As Integer
    Public Declare Function W5K_Exp_Reconnect Lib "MXIO_NET.dll" (ByVal hConnection As Integer) As Integer
    Public Declare Function W5K_Exp_Status Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal wState As UShort()) As Integer
    Public Declare Function W5K_ReadSlotAmount Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef iAmount As UShort) As Integer
    Public Declare Function W5K_ReadLastSlotIndex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef iAmount As UShort) As Integer
    Public Declare Function W5K_Modbus_List Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal FilePath As Byte()) As Integer
    ''' <summary>
    ''' The _Ex forms put bytSlot last instead of second. A positional call copied from DI_Reads or
    ''' DO_Writes would pass the start channel where the slot belongs. With Option Strict off, which
    ''' the Integer-to-Byte calls in this module require, such a call still compiles.
    ''' </summary>
    Public Declare Function W5K_DIO_GetIOModes_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nMode As UInteger, ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_DO_Reads_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger, ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_DO_Writes_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger, ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_DO_GetModes_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMode As UShort(), ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_DI_Reads_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nValue As UInteger, ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_DI_GetModes_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iMode As UShort(), ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_Cnt_Reads_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger(), ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_Cnt_Clears_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_Pulse_GetStartStatuses_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef iValue As UShort, ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_Pulse_SetStartStatuses_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort, ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_AI_Reads_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double(), ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_AI_ReadRaws_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort(), ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_AI_ReadMins_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double(), ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_AI_ReadMinRaws_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort(), ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_AI_ReadMaxs_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double(), ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_AI_ReadMaxRaws_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort(), ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_AI_GetRanges_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iRange As UShort(), ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_VC_Reads_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double(), ByVal bytSlot As Byte) As Integer
    Public Declare Function W5K_GetWorkInternalRegs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function W5K_SetWorkInternalRegs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function E1K_TC_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E1K_TC_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UInteger()) As Integer
    Public Declare Function E1K_TC_ResetMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function E1K_TC_ResetMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function E1K_TC_GetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nStatus As UInteger) As Integer
    Public Declare Function E1K_TC_SetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nStatus As UInteger) As Integer
    Public Declare Function E1K_TC_GetEngUnits Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wEngUnit As UShort()) As Integer
    Public Declare Function E1K_TC_SetEngUnits Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wEngUnit As UShort()) As Integer
    Public Declare Function E1K_TC_GetSensorTypes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wSensorType As UShort()) As Integer
    Public Declare Function E1K_TC_SetSensorTypes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wSensorType As UShort()) As Integer
    Public Declare Function E1K_TC_ReadMinRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger()) As Integer
    Public Declare Function E1K_TC_ReadMaxRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nValue As UInteger()) As Integer
    Public Declare Function E1K_TC_ReadMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E1K_TC_ReadMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E1K_RTD_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E1K_RTD_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function E1K_RTD_ResetMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function E1K_RTD_ResetMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function E1K_RTD_GetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByRef nStatus As UInteger) As Integer
    Public Declare Function E1K_RTD_SetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nStatus As UInteger) As Integer
    Public Declare Function E1K_RTD_GetEngUnits Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wEngUnit As UShort()) As Integer
    Public Declare Function E1K_RTD_SetEngUnits Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wEngUnit As UShort()) As Integer
    Public Declare Function E1K_RTD_GetSensorTypes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wSensorType As UShort()) As Integer
    Public Declare Function E1K_RTD_SetSensorTypes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wSensorType As UShort()) As Integer
    Public Declare Function E1K_RTD_ReadMinRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function E1K_RTD_ReadMaxRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function E1K_RTD_ReadMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E1K_RTD_ReadMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E1K_AO_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E1K_AO_Writes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E1K_AO_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function E1K_AO_WriteRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function E1K_AO_GetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E1K_AO_SetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E1K_AO_GetSafeRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function E1K_AO_SetSafeRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function E1K_AO_GetRanges Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iRange As UShort()) As Integer
    Public Declare Function E1K_AO_SetRanges Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iRange As UShort()) As Integer
    Public Declare Function E1K_AO_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E1K_AO_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function E1K_AO_GetPowerOnRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function E1K_AO_SetPowerOnRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function E1K_AO_GetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    Public Declare Function E1K_AO_SetChannelStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal iValue As UShort()) As Integer
    ''' <summary>
    ''' Same parameters as MXIO_ReadCoils. Unlike the W5K_ _Ex forms, this form adds no bytSlot.
    ''' </summary>
    Public Declare Function MXIO_ReadCoils_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytCoilType As Byte, ByVal iStartCoil As UShort, ByVal iCount As UShort, ByVal bytcoils As Byte()) As Integer
    Public Declare Function MXIO_WriteCoils_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal iwStartCoil As UShort, ByVal iCount As UShort, ByVal bytcoils As Byte()) As Integer
    Public Declare Function MXIO_ReadRegs_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytRegisterType As Byte, ByVal iStartRegister As UShort, ByVal iCount As UShort, ByVal iRegister As UShort()) As Integer
    Public Declare Function MXIO_WriteRegs_Ex Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal iStartRegister As UShort, ByVal iCount As UShort, ByVal iRegister As UShort()) As Integer

    ''' <summary>
    ''' iProcAddress is typed pfnCALLBACK, so a pfnTagDataCALLBACK cannot be passed here. The
    ''' handler receives a pointer and a size, and Marshal.PtrToStructure can read that pointer as
    ''' _IOLOGIKSTRUCT when the data has that layout.
    ''' </summary>
    Public Declare Function MXIO_Init_ActiveTag_Ex Lib "MXIO_NET.dll" (ByVal wDataPort As UShort, ByVal wCmdPort As UShort, ByVal dwToleranceTimeout As UInteger, ByVal dwCmdTimeout As UInteger, ByVal iProcAddress As pfnCALLBACK, ByVal wSize As UShort) As Integer
    ''' <summary>
    ''' The count returned by reference here is the value MXIO_GetDevsInfo_ActiveTag takes by value,
    ''' together with a szDeviceInfo buffer the caller allocates.
    ''' </summary>
    Public Declare Function MXIO_ListDevs_ActiveTag Lib "MXIO_NET.dll" (ByRef wDeviceCount As UShort) As Integer
    Public Declare Function MXIO_GetDevsInfo_ActiveTag Lib "MXIO_NET.dll" (ByVal wDeviceCount As UShort, ByVal szDeviceInfo As Byte()) As Integer
    Public Declare Function MXIO_Close_ActiveTag Lib "MXIO_NET.dll" () As Integer
    ''' <summary>
    ''' The parameter order differs from the other connect calls: timeout first, then the ByRef
    ''' handle, MAC, port and password. _ACTDEV_IO pairs the same six-byte MAC with an Integer
    ''' handle of the same type.
    ''' </summary>
    Public Declare Function MXIO_Connect_ActiveTag Lib "MXIO_NET.dll" (ByVal dwTimeOut As UInteger, ByRef hConnection As Integer, ByVal szMACAddr As Byte(), ByVal wPort As UShort, ByVal szPassword As Byte()) As Integer
    Public Declare Function MXIO_RelLock_ActiveTag Lib "MXIO_NET.dll" () As Integer

    ''' <summary>
    ''' Complements MXIO_GetModuleType with a 32-bit UInteger per slot. ReadModuleInfo classifies
    ''' modules by type alone.
    ''' </summary>
    Public Declare Function MXIO_GetSubType Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytSlot As Byte, ByRef dwSubType As UInteger) As Integer
    Public Declare Function E1K_DIO_SetIOModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytStartChannel As Byte, ByVal bytCount As Byte, ByVal nMode As UInteger) As Integer

    ''' <summary>
    ''' nNumber comes back by reference, and struML is a caller-allocated byte buffer with no length
    ''' attached, so it has to be sized before the call.
    ''' </summary>
    Public Declare Function MXIO_AutoSearch Lib "MXIO_NET.dll" (ByVal nType As UInteger, ByVal nRetryCount As UInteger, ByVal nTimeout As UInteger, ByRef nNumber As UInteger, ByVal struML As Byte()) As Integer
    ''' <summary>
    ''' By signature the three interface calls chain. The count from this call and the buffer filled
    ''' by MXIO_GetIFInfo are what MXIO_SelectIF takes, together with nIFIndex.
    ''' </summary>
    Public Declare Function MXIO_ListIF Lib "MXIO_NET.dll" (ByRef wIFCount As UShort) As Integer
    Public Declare Function MXIO_GetIFInfo Lib "MXIO_NET.dll" (ByVal wIFCount As UShort, ByVal szIFInfo As Byte()) As Integer
    Public Declare Function MXIO_SelectIF Lib "MXIO_NET.dll" (ByVal wIFCount As UShort, ByVal szIFInfo As Byte(), ByVal nIFIndex As UInteger) As Integer
    Public Declare Function MXIO_ChangeDupIP Lib "MXIO_NET.dll" (ByVal szIP As Byte(), ByVal iPort As UShort, ByVal szMACAddr As Byte(), ByVal nTimeOut As UInteger, ByVal szPassword As Byte(), ByVal szNewIP As Byte()) As Integer


    ''' <summary>
    ''' R1K_ calls name the start channel bytChannel, but bytCount follows it, so it starts a range
    ''' just as bytStartChannel does elsewhere.
    ''' </summary>
    Public Declare Function R1K_DIO_GetIOModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByRef dwValue As UInteger) As Integer
    Public Declare Function R1K_DI_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByRef dwValue As UInteger) As Integer
    Public Declare Function R1K_DI_GetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_DI_SetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_DI_GetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_DI_SetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_Cnt_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dwValue As UInteger()) As Integer
    Public Declare Function R1K_Cnt_Clears Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function R1K_Cnt_GetOverflows Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByRef dwValue As UInteger) As Integer
    Public Declare Function R1K_Cnt_ClearOverflows Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function R1K_Cnt_GetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_Cnt_SetFilters Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_Cnt_GetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByRef dwValue As UInteger) As Integer
    Public Declare Function R1K_Cnt_SetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dwValue As UInteger) As Integer
    Public Declare Function R1K_Cnt_GetTriggerTypeWords Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_Cnt_SetTriggerTypeWords Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_Cnt_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByRef dwValue As UInteger) As Integer
    Public Declare Function R1K_Cnt_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dwValue As UInteger) As Integer
    Public Declare Function R1K_Cnt_GetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByRef dwValue As UInteger) As Integer
    Public Declare Function R1K_Cnt_SetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dwValue As UInteger) As Integer
    Public Declare Function R1K_Cnt_GetSaveStatusesOnPowerFail Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByRef dwValue As UInteger) As Integer
    Public Declare Function R1K_Cnt_SetSaveStatusesOnPowerFail Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dwValue As UInteger) As Integer
    Public Declare Function R1K_DO_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByRef dwValue As UInteger) As Integer
    Public Declare Function R1K_DO_Writes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dwValue As UInteger) As Integer
    Public Declare Function R1K_DO_GetSafeValues_W Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_DO_SetSafeValues_W Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_DO_GetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_DO_SetModes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_DO_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByRef dwValue As UInteger) As Integer
    Public Declare Function R1K_DO_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dwValue As UInteger) As Integer
    Public Declare Function R1K_DO_GetPowerOnSeqDelaytimes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_DO_SetPowerOnSeqDelaytimes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_RLY_TotalCntReads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dwValue As UInteger()) As Integer
    Public Declare Function R1K_RLY_CurrentCntReads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dwValue As UInteger()) As Integer
    Public Declare Function R1K_RLY_ResetCnts Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function R1K_Pulse_GetSignalWidths Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wHiWidth As UShort(), ByVal wLoWidth As UShort()) As Integer
    Public Declare Function R1K_Pulse_SetSignalWidths Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wHiWidth As UShort(), ByVal wLoWidth As UShort()) As Integer
    Public Declare Function R1K_Pulse_GetOutputCounts Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dwValue As UInteger()) As Integer
    Public Declare Function R1K_Pulse_SetOutputCounts Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dwValue As UInteger()) As Integer
    Public Declare Function R1K_Pulse_GetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByRef dwValue As UInteger) As Integer
    Public Declare Function R1K_Pulse_SetStartStatuses Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dwValue As UInteger) As Integer
    Public Declare Function R1K_Pulse_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByRef dwValue As UInteger) As Integer
    Public Declare Function R1K_Pulse_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dwValue As UInteger) As Integer
    Public Declare Function R1K_Pulse_GetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByRef dwValue As UInteger) As Integer
    Public Declare Function R1K_Pulse_SetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dwValue As UInteger) As Integer
    Public Declare Function R1K_AI_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function R1K_AI_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_AI_ReadMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function R1K_AI_ReadMinRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_AI_ResetMins Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function R1K_AI_ReadMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function R1K_AI_ReadMaxRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_AI_ResetMaxs Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte) As Integer
    Public Declare Function R1K_AI_GetRanges Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wRange As UShort()) As Integer
    Public Declare Function R1K_AO_Reads Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function R1K_AO_Writes Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function R1K_AO_ReadRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_AO_WriteRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_AO_GetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function R1K_AO_SetSafeValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function R1K_AO_GetSafeRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_AO_SetSafeRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_AO_GetRanges Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_AO_SetRanges Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_AO_GetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function R1K_AO_SetPowerOnValues Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal dValue As Double()) As Integer
    Public Declare Function R1K_AO_GetPowerOnRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_AO_SetPowerOnRaws Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByVal bytChannel As Byte, ByVal bytCount As Byte, ByVal wValue As UShort()) As Integer
    Public Declare Function R1K_GetSafeStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer, ByRef wValue As UShort) As Integer
    Public Declare Function R1K_ClearSafeStatus Lib "MXIO_NET.dll" (ByVal hConnection As Integer) As Integer


    Public Sub MXconnect(ByVal IPAddress As String)
        Stop
    End Sub

    ''' <summary>
    ''' Closes the connection handle first, while the library is still initialized, then releases
    ''' the library with MXEIO_Exit. The exit runs even when the disconnect fails, and nRet keeps
    ''' the disconnect result.
    ''' </summary>
    Public Sub MXdisconnect()
        ' iHConnection goes to MXEIO_Disconnect by value, so the field still holds the closed
        ' handle afterwards. Any later call made with it receives that old number.
        nRet = MXEIO_Disconnect(iHConnection)
        MXEIO_Exit()
    End Sub

    ''' <summary>
    ''' Queries every slot reported by Adp4K_ReadSlotAmount and sorts it into one of the four module
    ''' lists by module type. Types not tested below are ignored. The channel numbers used by the
    ''' read and write routines index modules in this scan order.
    ''' </summary>
    Private Sub ReadModuleInfo()
        Dim ModuleType As Integer
        Dim AdapterNo As Integer
        ' Each list has 101 entries (0 to 100) during the scan. A 102nd module of one kind would
        ' raise IndexOutOfRangeException.
        ReDim DInpModule(100)
        ReDim DOutModule(100)
        ReDim AOutModule(100)
        ReDim AInpModule(100)
        Dim AICount, AOCount, DICount, DOCount, Slot As Integer
        ' Starts at 0 and receives the count through the ByRef UShort parameter of
        ' Adp4K_ReadSlotAmount. VB passes a UShort temporary and widens it back into this Integer
        ' on return.
        Dim SlotAmount As Integer = 0
        ' Each counter is both the next free index in its list and, after the scan, the count that
        ' ReDim Preserve keeps. With digital inputs in slots 1 and 4, DICount ends at 2 and
        ' DInpModule holds 1, 4 and a trailing 0.
        DICount = 0
        DOCount = 0
        AOCount = 0
        AICount = 0

        ' If the slot count cannot be read, all four lists are trimmed to a single 0 entry.
        nRet = Adp4K_ReadSlotAmount(iHConnection, SlotAmount)
        If nRet = 0 Then
            ' The range is inclusive, so SlotAmount + 1 slots are queried. With SlotAmount 3 the
            ' loop asks slots 0, 1, 2 and 3.
            For Slot = 0 To SlotAmount
                ' Slot is an Integer passed to a Byte parameter, and ModuleType is an Integer
                ' passed ByRef to a UShort one. Both rely on implicit narrowing, so a SlotAmount
                ' above 255 makes this call throw OverflowException when Slot reaches 256.
                nRet = MXIO_GetModuleType(iHConnection, Slot, ModuleType)
                ' Any failed type query ends the scan at once. Modules found so far stay in the
                ' lists, and the lists are trimmed below.
                If nRet <> 0 Then
                    Exit For
                End If
                ' Hex returns the type as uppercase hex digits without a prefix, and VB compares
                ' that string with the number by converting it. Type &H1801 gives "1801", which
                ' equals 1801.
                If Hex(ModuleType) = 1801 Then
                    ' Readers split an entry with Mod 100 and \ 100, so slot numbers must stay
                    ' below 100: adapter 1, slot 3 is stored as 103. AdapterNo is not assigned in
                    ' this routine, so it stays 0 and each entry equals its slot.
                    DInpModule(DICount) = Slot + AdapterNo * 100
                    DICount = DICount + 1
                End If
                ' The comparisons work only when the hex form is all digits. A form such as "1A01"
                ' cannot convert to a number, so the first comparison above throws
                ' InvalidCastException. ReadModuleInfo then ends before the trimming below, and
                ' each list stays at 101 entries.
                If Hex(ModuleType) = 2801 Then
                    DOutModule(DOCount) = Slot + AdapterNo * 100
                    DOCount = DOCount + 1
                End If
                ' Two type codes feed the analog output list. VB's Or evaluates both comparisons,
                ' and only one assignment follows, so a slot is added once whichever of them
                ' matches.
                If Hex(ModuleType) = 4212 Or Hex(ModuleType) = 4410 Then
                    AOutModule(AOCount) = Slot + AdapterNo * 100
                    AOCount = AOCount + 1
                End If
                ' The four tests are separate Ifs, not ElseIf. No single hex string equals two of
                ' 1801, 2801, 4212, 4410 and 3810, so each slot lands in at most one list.
                If Hex(ModuleType) = 3810 Then
                    AInpModule(AICount) = Slot + AdapterNo * 100
                    AICount = AICount + 1
                End If
            Next
        End If
        ' ReDim Preserve to the count keeps count + 1 entries, so the last one is always an
        ' unused 0. With two digital output modules, DOutModule has indices 0 to 2 and
        ' MXWriteOutputs walks 0 to 1.
        ReDim Preserve DInpModule(DICount)
        ReDim Preserve DOutModule(DOCount)
        ReDim Preserve AOutModule(AOCount)
        ' When the slot count read fails, every counter is 0 and each list keeps one element.
        ' MXWriteOutputs, MXReadInputs and MXReadOutputs then loop from 0 to -1 and make no
        ' library calls. The single-channel routines still index entry 0 and so address slot 0.
        ReDim Preserve AInpModule(AICount)
    End Sub

    Public Sub MXResetAdapter()
    End Sub

    Public Sub MXRestartAdapter()
    End Sub

    ''' <summary>
    ''' Reads one digital input into Input_Array(Channel). After a first failure it tries once more,
    ''' but only when RetryMXError returns True.
    ''' </summary>
    Public Sub MXReadInputChannel(ByVal Channel As Integer)
        ' A Byte, matching the ByRef Byte of DI_Read exactly, so no conversion temporary is
        ' involved.
        Dim Value As Byte
        Dim ChannelNo, ModIndex, ModSize, Slot, Adapter As Integer
        Dim Retried As Boolean

        ' The dvFabList lock is taken only when a job control exists and the calling thread has a
        ' name. It covers only the lookup of slot and adapter; the DI_Read call below runs outside
        ' it.
        If modScreens.CurctlFab6FabJob IsNot Nothing AndAlso System.Threading.Thread.CurrentThread.Name IsNot Nothing Then
            ' SyncLock holds the monitor of the dvFabList object, so other code locking the same
            ' object waits until End SyncLock. The monitor is released even if indexing DInpModule
            ' throws inside the block.
            SyncLock modScreens.CurctlFab6FabJob.dvFabList
                ModSize = 8
                ' Channel is a flat index across digital input modules of eight channels each, in
                ' scan order: channel 13 is module 1, channel 5.
                ModIndex = Channel \ ModSize
                ' VB's \ truncates toward zero and Mod keeps the sign. Channel -3 therefore gives
                ' ModIndex 0 and ChannelNo -3, which throws OverflowException when narrowed to
                ' Byte at DI_Read. Channel -9 gives ModIndex -1, and the list index throws first.
                ChannelNo = Channel Mod ModSize
                ' ModIndex must be below the module count. At exactly the count it reads the
                ' trailing 0 entry and addresses slot 0; above that, IndexOutOfRangeException is
                ' thrown.
                Slot = DInpModule(ModIndex) Mod 100
                ' Adapter feeds only the text passed to RetryMXError. DI_Read addresses the module
                ' by slot alone, so the adapter part of an entry never reaches the library.
                Adapter = DInpModule(ModIndex) \ 100
                ' Retried starts True, so the toggle at the top of the loop makes the first
                ' attempt run with False and the second with True. There is never a third attempt.
                Retried = True
            End SyncLock
        Else
            ' Same mapping as the locked branch, used when there is no job control or the thread
            ' has no name. The two branches have to change together if the module size or the slot
            ' packing changes.
            ModSize = 8
            ModIndex = Channel \ ModSize
            ChannelNo = Channel Mod ModSize
            Slot = DInpModule(ModIndex) Mod 100
            Adapter = DInpModule(ModIndex) \ 100
            Retried = True
        End If

        ' The body runs at most twice. Exit Do at the bottom ends it unless Continue Do jumps back
        ' for the single retry, and toggling Retried at the top is what makes the second pass
        ' final.
        Do
            Retried = Not Retried
            ' Cleared before each attempt. Input_Array is written only on success, so when both
            ' attempts fail, Input_Array(Channel) keeps its previous value.
            Value = 0
            ' Slot and ChannelNo narrow from Integer to Byte at the call, and Value matches the
            ' ByRef Byte exactly.
            nRet = DI_Read(iHConnection, Slot, ChannelNo, Value)
            If nRet = 0 Then
                ' Only a value of 1 counts as on; any other value stores False.
                modFenveTra.Input_Array(Channel) = (Value = 1)
            ElseIf RetryMXError("MX DI Read Channel Failed.", nRet, Adapter) And Not Retried Then
                Continue Do
            End If
            Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Reads one analog input as a raw count and scales it. Channels map to modules eight per
    ''' module, as in the digital routines, and a retry follows a first failure only when
    ''' RetryMXError returns True.
    ''' </summary>
    Public Function MXReadAnalogInputChannel(ByVal Channel As Integer) As Double
        Dim ChannelNo As Integer
        Dim ModSize As Integer = 8
        ' An Integer rather than a UShort, so RawValue - 388 can go below zero without overflow.
        ' VB passes a UShort temporary to AI_ReadRaw and copies the result back here.
        Dim RawValue As Integer
        ' Channel 10 is module 1, channel 2.
        Dim ModIndex As Integer = Channel \ ModSize
        ChannelNo = Channel Mod ModSize
        ' Unlike the digital single-channel routines, this lookup takes no lock on dvFabList,
        ' whatever thread calls it.
        Dim Slot As Integer = AInpModule(ModIndex) Mod 100
        Dim Adapter As Integer = AInpModule(ModIndex) \ 100
        Dim Retried As Boolean = True

        ' If both attempts fail, nothing is assigned to the function name, and the caller receives
        ' the default 0. That is the same value raw 388 produces, so a failure cannot be told
        ' apart from a real reading of 0.
        Do
            Retried = Not Retried
            RawValue = 0
            nRet = AI_ReadRaw(iHConnection, Slot, ChannelNo, RawValue)
            ' On success the result is assigned to the function name rather than returned, so
            ' control still reaches Exit Do before the function ends.
            If nRet = 0 Then
                ' Raw 388 maps to 0, and every 616.504854368932 counts above that adds 1. Raw 1005
                ' gives about 1.0 and raw 6553 about 10.0. Counts below 388 give negative results,
                ' and the UShort maximum 65535 gives about 105.67.
                MXReadAnalogInputChannel = (RawValue - 388) / 616.504854368932
            ElseIf RetryMXError("MX AI Read Channel Failed.", nRet, Adapter) And Not Retried Then
                Continue Do
            End If
            Exit Do
        Loop
    End Function

    ''' <summary>
    ''' Sets one digital output and reads it back after a successful write. In demo mode nothing is
    ''' sent and nothing is read back.
    ''' </summary>
    Public Sub MXWriteOutputChannel(ByVal Channel As Integer, ByVal State As Integer)
        Dim ChannelNo, ModSize, ModIndex, Slot, Adapter As Integer
        Dim Retried As Boolean

        ' In demo mode the whole body is skipped: no write, no read-back and no log line, and
        ' Output_Array(Channel) keeps its value.
        If Not modFenveTra.Demo Then
            ' Same lock condition as MXReadInputChannel. Only the slot and adapter lookup is
            ' guarded, not the DO_Write call.
            If modScreens.CurctlFab6FabJob IsNot Nothing AndAlso System.Threading.Thread.CurrentThread.Name IsNot Nothing Then
                ' Same lock and condition as in MXReadInputChannel, except that slot and adapter
                ' come from DOutModule instead of DInpModule.
                SyncLock modScreens.CurctlFab6FabJob.dvFabList
                    ModSize = 8
                    ModIndex = Channel \ ModSize
                    ChannelNo = Channel Mod ModSize
                    Retried = True
                    Slot = DOutModule(ModIndex) Mod 100
                    Adapter = DOutModule(ModIndex) \ 100
                End SyncLock
            Else
                ' Path without the lock, used when no job control exists or the thread is unnamed.
                ' It must stay in step with the locked branch above.
                ModSize = 8
                ModIndex = Channel \ ModSize
                ChannelNo = Channel Mod ModSize
                Retried = True
                Slot = DOutModule(ModIndex) Mod 100
                Adapter = DOutModule(ModIndex) \ 100
            End If

            ' A first failure always leads to a second attempt through the checks below. A second
            ' failure falls through to Exit Do with nothing read back.
            Do
                Retried = Not Retried
                ' ChannelNo and State are narrowed to Byte at the call. MXTurnOnOutput and
                ' MXTurnOffOutput pass only 1 and 0.
                nRet = DO_Write(iHConnection, Slot, ChannelNo, State)
                ' On success, MXReadOutputChannel recomputes the same slot and channel and
                ' replaces Output_Array(Channel) with what the module reports. The array therefore
                ' follows the device rather than the State just sent, and that read-back has its
                ' own retry and log line.
                If nRet = 0 Then
                    ' The read-back runs only after a successful write. After two failures the
                    ' routine ends without it.
                    MXReadOutputChannel(Channel)
                Else
                    ' RetryMXError is called on every failure because And evaluates both sides,
                    ' even on the second attempt.
                    If RetryMXError("MX DO Write Channel Failed.", nRet, Adapter) And Not Retried Then
                        Continue Do
                    End If
                    ' This makes the retry after a first failure unconditional, so a digital write
                    ' is always tried twice before giving up, whatever RetryMXError returns.
                    If Not Retried Then
                        Continue Do
                    End If
                End If
                ' Reached after a success, or after a second failure once both checks above have
                ' been passed with Retried True.
                Exit Do
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Writes Output_Array to the digital output modules, eight channels per module, each as one
    ''' bitmask. Each module gets
    ''' a second attempt only when RetryMXError returns True after its first failure. When
    ''' DOutModule holds only its trailing entry, no write is sent.
    ''' </summary>
    Public Sub MXWriteOutputs()
        Dim ModIndex, Bit, Slot, Adapter As Integer
        Dim ModSize As Integer = 8
        ' A Long holding the sum of at most eight powers of two, so 0 to 255. It narrows to the
        ' UInteger nValue of DO_Writes at the call.
        Dim OutValue As Long
        ' Never changed from 0, so every module is written from its first channel, with ModSize as
        ' the count.
        Dim StartChannel As Integer
        Dim Retried As Boolean

        ' UBound - 1 stops before the trailing 0 entry that ReadModuleInfo leaves after trimming.
        For ModIndex = 0 To UBound(DOutModule, 1) - 1
            StartChannel = 0
            ' Reset for each module, so every module gets its own first attempt and one retry,
            ' independent of how the previous module fared.
            Retried = True
            ' No lock on dvFabList is taken here, unlike in MXWriteOutputChannel, and Slot narrows
            ' to Byte at the DO_Writes call.
            Slot = DOutModule(ModIndex) Mod 100
            Adapter = DOutModule(ModIndex) \ 100
            ' A failing module is retried at most once and then left behind. The For continues
            ' with the next module, so one failing slot does not stop the others from being
            ' written.
            Do
                ' The mask is rebuilt on every attempt, so a retry sends Output_Array as it stands
                ' at that moment.
                OutValue = 0
                Retried = Not Retried
                For Bit = 0 To ModSize - 1
                    ' Bit n of the mask is Output_Array(ModIndex * 8 + n). With outputs 0 and 2 of
                    ' the module on and the rest off, the mask is 1 + 4 = 5.
                    If ModIndex * ModSize + Bit < modFenveTra.Max_Outputs AndAlso modFenveTra.Output_Array(ModIndex * ModSize + Bit) Then
                        ' 2 ^ Bit is a Double, so the sum is computed in Double and converted back
                        ' to Long on assignment. Powers of two up to 128 are exact, so bits 0, 2
                        ' and 7 give exactly 133.
                        OutValue = OutValue + 2 ^ Bit
                    End If
                Next
                ' Each module receives the mask of its own eight channels, starting at channel 0.
                nRet = DO_Writes(iHConnection, Slot, StartChannel, ModSize, OutValue)
                ' MXReadOutputs reads back every digital output module and rewrites Output_Array
                ' from all of them, not just from this module. A pass over three modules therefore
                ' performs three full read-backs.
                If nRet = 0 Then
                    ' Read-back runs only after a successful write to this module.
                    MXReadOutputs()
                ElseIf RetryMXError("MX DO Writes Failed.", nRet, Adapter) And Not Retried Then
                    Continue Do
                End If
                Exit Do
            Loop
        Next
    End Sub

    ''' <summary>
    ''' Writes one analog output value. Channel is a flat index across analog output modules of four
    ''' channels each. A first failure is always retried, and the second attempt is final.
    ''' </summary>
    Public Sub MXWriteAnalogOutput(ByVal Channel As Integer, ByVal Voltage As Double)
        Dim ChannelNo, ModSize, ModIndex, Slot, Adapter As Integer
        ' Four channels per analog output module, against eight in every digital and analog input
        ' routine here, so the same flat number selects a different module. Channel 9 is module 2
        ' here but module 1 for the eight-channel lists.
        ModSize = 4
        ModIndex = Channel \ ModSize
        ' Channel 6 is module 1, channel 2.
        ChannelNo = Channel Mod ModSize
        Dim Retried As Boolean = True
        Slot = AOutModule(ModIndex) Mod 100
        Adapter = AOutModule(ModIndex) \ 100

        ' At most two attempts. A success returns at once, and after a second failure the Sub ends
        ' with only the logged line, so the caller gets no status back.
        Do
            Retried = Not Retried
            ' Voltage goes to the library unscaled, unlike the analog input path, which scales raw
            ' counts itself.
            nRet = AO_Write(iHConnection, Slot, ChannelNo, Voltage)
            If nRet = 0 Then
                ' Return leaves the Sub directly. Unlike a digital write, nothing is read back
                ' after an analog write.
                Return
            End If
            ' RetryMXError is called on every failure, including the second, because And does not
            ' short-circuit.
            If RetryMXError("MX AO Write Channel Failed.", nRet, Adapter) And Not Retried Then
                Continue Do
            End If
            ' This makes the retry after a first failure unconditional, whatever RetryMXError
            ' returned.
            If Not Retried Then
                Continue Do
            End If
            Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Logs a failed Moxa call and tells the caller to try it once more.
    ''' </summary>
    Public Function RetryMXError(ByVal ErrText As String, ByVal ErrCode As Integer, ByVal Adapter As Integer) As Boolean
        ' nRet is a Long and narrows to ErrCode, which is wide enough for the library's Integer
        ' results. The & operator turns the numbers into text, so a failed bulk input read logs
        ' "MX DI Reads Failed. Error: 2001 Adapter: 0" with the adapter 0 that every list entry
        ' carries here.
        AppendError(ErrText & " Error: " & ErrCode & " Adapter: " & Adapter)
        ' Always True, so in every caller the decision rests on Not Retried alone: one retry after
        ' the first failure and none after the second.
        Return True
    End Function

    ''' <summary>
    ''' Reads one digital output back into Output_Array(Channel), eight channels per module in scan
    ''' order as in MXReadInputChannel.
    ''' </summary>
    Public Sub MXReadOutputChannel(ByVal Channel As Integer)
        Dim Value As Byte
        Dim ModSize As Integer = 8
        Dim ModIndex As Integer = Channel \ ModSize
        Dim ChannelNo As Integer = Channel Mod ModSize
        ' No lock here, unlike MXReadInputChannel. MXWriteOutputChannel calls this only after any
        ' lock it took has been released.
        Dim Slot As Integer = DOutModule(ModIndex) Mod 100
        Dim Adapter As Integer = DOutModule(ModIndex) \ 100
        Dim Retried As Boolean = True

        Do
            Retried = Not Retried
            ' Reset to 0 before each attempt, so only a value the library actually returned as 1
            ' can set the output True.
            Value = 0
            nRet = DO_Read(iHConnection, Slot, ChannelNo, Value)
            If nRet = 0 Then
                ' On success the entry reflects the device. If both reads fail, it keeps whatever
                ' it held before.
                modFenveTra.Output_Array(Channel) = (Value = 1)
            ElseIf RetryMXError("MX DO Read Channel Failed.", nRet, Adapter) And Not Retried Then
                Continue Do
            End If
            Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Reads all digital inputs, eight per module in scan order, into Input_Array.
    ''' </summary>
    Public Sub MXReadInputs()
        Dim ModIndex, Bit, Slot, Adapter As Integer
        Dim InValue As UInteger
        Dim Retried As Boolean

        ' Stops at UBound - 1 so the trailing 0 entry left by ReadModuleInfo is not read as slot
        ' 0. With one input module, DInpModule has indices 0 and 1, and the loop runs for 0 only.
        For ModIndex = 0 To UBound(DInpModule, 1) - 1
            Retried = True
            Slot = DInpModule(ModIndex) Mod 100
            Adapter = DInpModule(ModIndex) \ 100
            ' After a second failure, the For moves to the next module, and this module's eight
            ' entries in Input_Array keep their previous values.
            Do
                Retried = Not Retried
                InValue = 0
                ' Start channel 0 and count 8 are literals, so each module is read as one
                ' eight-bit mask from its first channel. This matches the eight-per-module split
                ' of MXReadInputChannel.
                nRet = DI_Reads(iHConnection, Slot, 0, 8, InValue)
                If nRet = 0 Then
                    For Bit = 0 To 7
                        ' (InValue >> Bit) And 1 isolates one bit, so InValue = 5 sets entries 0
                        ' and 2 of the module True and the rest False. The UBound check drops bits
                        ' whose flat index lies past Input_Array. With UBound 11 and two modules,
                        ' bits 4 to 7 of module 1 are skipped.
                        If ModIndex * 8 + Bit <= UBound(modFenveTra.Input_Array) Then modFenveTra.Input_Array(ModIndex * 8 + Bit) = ((InValue >> Bit) And 1) = 1
                    Next
                ElseIf RetryMXError("MX DI Reads Failed.", nRet, Adapter) And Not Retried Then
                    Continue Do
                End If
                Exit Do
            Loop
        Next
    End Sub

    ''' <summary>
    ''' Reads all digital outputs back, eight per module in scan order, into Output_Array.
    ''' </summary>
    Public Sub MXReadOutputs()
        Dim ModIndex, Bit, Slot, Adapter As Integer
        Dim OutValue As UInteger
        Dim Retried As Boolean

        ' Same bounds as MXReadInputs: the trailing 0 entry is skipped, and a list trimmed to one
        ' element gives no iterations.
        For ModIndex = 0 To UBound(DOutModule, 1) - 1
            Retried = True
            Slot = DOutModule(ModIndex) Mod 100
            Adapter = DOutModule(ModIndex) \ 100
            Do
                Retried = Not Retried
                OutValue = 0
                ' OutValue is a UInteger, the exact type of the ByRef parameter, so no temporary
                ' is involved, unlike with the Integer variables ReadModuleInfo passes.
                nRet = DO_Reads(iHConnection, Slot, 0, 8, OutValue)
                If nRet = 0 Then
                    For Bit = 0 To 7
                        ' Bounded by UBound(Output_Array), whereas MXWriteOutputs bounds its mask
                        ' by Max_Outputs. With OutValue = &H81 and ModIndex 1, entries 8 and 15
                        ' become True and 9 to 14 become False, where they exist.
                        If ModIndex * 8 + Bit <= UBound(modFenveTra.Output_Array) Then modFenveTra.Output_Array(ModIndex * 8 + Bit) = ((OutValue >> Bit) And 1) = 1
                    Next
                ElseIf RetryMXError("MX DO Reads Failed.", nRet, Adapter) And Not Retried Then
                    Continue Do
                End If
                Exit Do
            Loop
        Next
    End Sub

    Public Sub SetDrillRPM(ByVal MotorNumber As Integer, ByVal RPM As Double)
    End Sub

    ''' <summary>
    ''' Writes 1 to one digital output through MXWriteOutputChannel, which reads the channel back
    ''' into Output_Array after a successful write.
    ''' </summary>
    Public Sub MXTurnOnOutput(ByVal Output As Integer)
        ' MXWriteOutputChannel tests Demo again, so either check alone keeps the output unchanged
        ' in demo mode.
        If Not modFenveTra.Demo Then
            MXWriteOutputChannel(Output, 1)
        End If
    End Sub

    ''' <summary>
    ''' Writes 0 to one digital output. The read-back in MXWriteOutputChannel updates Output_Array
    ''' the same way as for MXTurnOnOutput.
    ''' </summary>
    Public Sub MXTurnOffOutput(ByVal Output As Integer)
        ' Same double Demo check as MXTurnOnOutput.
        If Not modFenveTra.Demo Then
            MXWriteOutputChannel(Output, 0)
        End If
    End Sub

End Module
