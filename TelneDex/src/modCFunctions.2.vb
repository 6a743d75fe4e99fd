' Declares the managed entry points into the native library pp_optimize.dll and one Windows GDI
' routine, plus a few module-wide values that callers share with them. The text routines mostly
' come in pairs. One takes .NET Strings that the Declare marshaler converts to ANSI text for each
' call. Its _BSTR twin takes raw IntPtr pointers that the caller prepares and keeps alive. The
' Integer and Double vector routines pass arrays by reference with optional bounds, and several
' return freshly built arrays through SafeArray marshaling. Option Strict On turns an argument
' whose type does not match these signatures into a compile error instead of a silent conversion.
Option Explicit On
Option Strict On
Imports System.Runtime.InteropServices
''' <summary>
''' A Module makes every member shared and callable from anywhere in the project without
''' qualification, so each Declare here acts as a global function. C_BUFFER_PTR, C_STRING_PTR and
''' CODE_PAGE are single process-wide values seen by every caller.
''' </summary>
Module modCFunctions

    'The following declarations are used by the C DLL routines....
    Public Const C_BUFFER_SZ As Integer = 524288

    ''' <summary>
    ''' Starts as IntPtr.Zero, and nothing in this module assigns it. Whatever code uses it must
    ''' store a valid address here before passing it on. Because it is a public field, any thread or
    ''' caller can replace it at any time.
    ''' </summary>
    Public C_BUFFER_PTR As IntPtr

    ''' <summary>
    ''' The parameter has no ByRef, so VB's default ByVal applies. Native code receives only the
    ''' pointer value and cannot write a new address back into C_BUFFER_PTR. The DLL is loaded on
    ''' the first call to any of its entry points. If the file or the export cannot be found, that
    ''' call throws DllNotFoundException or EntryPointNotFoundException.
    ''' </summary>
    Public Declare Sub C_SETUP_BUF Lib "pp_optimize.dll" (C_BUFFER_PTR As IntPtr)


    ''' <summary>
    ''' Optional values are compiled into each calling site, so editing a default here only affects
    ''' callers that are recompiled. LOG_WINNING_LOGIC and STOCK_SORT_DISABLE are ByVal by default
    ''' and marshal as 4-byte Windows BOOL values. OPT_VERSION goes across as a single byte, so
    ''' values above 255 cannot be expressed. The Integer result is returned unchanged and is not
    ''' interpreted here.
    ''' </summary>
    Public Declare Function C_LINEAR_OPTIMIZER Lib "pp_optimize.dll" (ByVal APP_PATH As String, Optional ByVal OPT_VERSION As Byte = 1,
    Optional ByVal MIN_DROP_LENGTH As Double = 24, Optional ByVal DROP_VALUE As Double = 0.1, Optional LOG_WINNING_LOGIC As Boolean = False,
    Optional ByVal SETTING_INI As String = "", Optional ByVal WINOPT_STK As String = "", Optional ByVal STOCK_SORT_DISABLE As Boolean = False) As Integer

    ''' <summary>
    ''' An IntPtr return is handed back as a raw address with no marshaling. The CLR neither copies
    ''' nor frees the memory it points to, so the caller must read it with Marshal methods and must
    ''' not assume the runtime releases it.
    ''' </summary>
    Public Declare Function C_WINOPT_PATTERN Lib "pp_optimize.dll" () As IntPtr


    ''' <summary>
    ''' Argument order here is string, search string, then start, count, step and occurrence. The
    ''' GT, LT, GE, LE, MAX and MIN searches below put LOOK_FOR after NUMBER_OF_BYTES instead. Under
    ''' Option Strict On, a positional call copied between the two shapes fails to compile rather
    ''' than passing values into the wrong slots.
    ''' </summary>
    Public Declare Function C_FIND_EQ Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal LOOK_FOR As String, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    ''' <summary>
    ''' Takes addresses instead of Strings, so no ANSI conversion or temporary copy is made. The
    ''' memory behind both pointers belongs to the caller and must stay valid and unmoved until the
    ''' call returns. The numeric arguments follow the same order as C_FIND_EQ.
    ''' </summary>
    Public Declare Function C_FIND_EQ_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As IntPtr, ByVal LOOK_FOR_PTR As IntPtr, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    ''' <summary>
    ''' Shares its parameter order with every comparison search below: TEST_STRING, STARTING_BYTE,
    ''' NUMBER_OF_BYTES, LOOK_FOR, STEP_BY, OCCURENCE. Only C_FIND_EQ and its _BSTR twin differ.
    ''' </summary>
    Public Declare Function C_FIND_GT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR As String, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    ''' <summary>
    ''' The pointer twin keeps the same position for LOOK_FOR_PTR as the String version, so
    ''' switching a call to pointers only requires changing the two string arguments.
    ''' </summary>
    Public Declare Function C_FIND_GT_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As IntPtr, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR_PTR As IntPtr, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    ''' <summary>
    ''' Like every Declare without Ansi, Unicode or Auto, this one marshals ByVal String arguments
    ''' as ANSI text in the system code page. Characters outside that code page do not reach the
    ''' native side unchanged.
    ''' </summary>
    Public Declare Function C_FIND_LT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR As String, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_LT_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As IntPtr, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR_PTR As IntPtr, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    ''' <summary>
    ''' Unlike C_EXTRACT_BSTR and C_TPS_EXTRACT, this returns a raw IntPtr rather than a String. The
    ''' caller must convert the result itself, and any memory behind it is not released by the
    ''' marshaler.
    ''' </summary>
    Public Declare Function C_EXTRACT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal OCCURENCE As Integer, ByVal DELIMITER As String) As IntPtr

    ''' <summary>
    ''' A String return from a Declare is treated as an ANSI character pointer. It is copied into a
    ''' new managed String and the native buffer is then released with CoTaskMemFree, so the native
    ''' side must allocate it in a way that call can free.
    ''' </summary>
    Public Declare Function C_EXTRACT_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As IntPtr, ByVal OCCURENCE As Integer, ByVal DELIMITER_PTR As IntPtr) As String
    ''' <summary>
    ''' Same parameter shape as C_EXTRACT, but the String return goes through the marshaler. The
    ''' result arrives as a managed copy and the caller has nothing to free.
    ''' </summary>
    Public Declare Function C_TPS_EXTRACT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal OCCURENCE As Integer, ByVal DELIMITER As String) As String

    ''' <summary>
    ''' TEST_STRING is ByVal, so the native routine works on a temporary ANSI copy. The caller's
    ''' String is never altered, and the combined text is available only through the returned
    ''' String.
    ''' </summary>
    Public Declare Function C_INSERT Lib "pp_optimize.dll" (ByVal INSERT_STRING As String, ByVal TEST_STRING As String, ByVal OCCURENCE As Integer, ByVal DELIMITER As String) As String

    ''' <summary>
    ''' All three string inputs are caller-owned pointers, while the result still comes back as a
    ''' marshaled String. Input memory is the caller's to free, and output memory is freed by the
    ''' marshaler.
    ''' </summary>
    Public Declare Function C_INSERT_BSTR Lib "pp_optimize.dll" (ByVal INSERT_STRING_PTR As IntPtr, ByVal TEST_STRING_PTR As IntPtr, ByVal OCCURENCE As Integer, ByVal DELIMITER_PTR As IntPtr) As String

    ''' <summary>
    ''' GE and LE complete the set of comparison searches alongside GT and LT. All four share one
    ''' signature, so choosing among them changes only which entry point in the DLL is called.
    ''' </summary>
    Public Declare Function C_FIND_GE Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR As String, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_GE_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As IntPtr, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR_PTR As IntPtr, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_LE Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR As String, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_LE_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As IntPtr, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR_PTR As IntPtr, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    ''' <summary>
    ''' The MAX and MIN comparison variants keep exactly the same parameters and Integer result as
    ''' the plain comparison searches. A call can be switched between them by name alone.
    ''' </summary>
    Public Declare Function C_FIND_MAX_GT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR As String, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_MAX_GT_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As IntPtr, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR_PTR As IntPtr, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_MIN_GT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR As String, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_MIN_GT_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As IntPtr, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR_PTR As IntPtr, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_MAX_LT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR As String, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_MAX_LT_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As IntPtr, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR_PTR As IntPtr, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_MIN_LT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR As String, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_MIN_LT_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As IntPtr, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR_PTR As IntPtr, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_MAX_GE Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR As String, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_MAX_GE_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As IntPtr, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR_PTR As IntPtr, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_MAX_LE Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR As String, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_MAX_LE_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As IntPtr, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR_PTR As IntPtr, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_MIN_GE Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR As String, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_MIN_GE_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As IntPtr, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR_PTR As IntPtr, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_MIN_LE Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR As String, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    Public Declare Function C_FIND_MIN_LE_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As IntPtr, ByVal STARTING_BYTE As Integer, ByVal NUMBER_OF_BYTES As Integer, ByVal LOOK_FOR_PTR As IntPtr, ByVal STEP_BY As Integer, ByVal OCCURENCE As Integer) As Integer

    ''' <summary>
    ''' The Short return is a 16-bit value, range -32768 to 32767. The array is passed ByRef, so the
    ''' caller's array variable itself goes to the call.
    ''' </summary>
    Public Declare Function C_IIM Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Integer, Optional ByVal PARAM As Integer = 0) As Short

    ''' <summary>
    ''' DIMENSION is ByRef, so the native routine can write a value back into the caller's Integer.
    ''' A literal or expression passed here loses any such value.
    ''' </summary>
    Public Declare Sub C_INT_DIM Lib "pp_optimize.dll" (ByRef SAFEARRAY1() As Integer, ByRef SAFEARRAY2() As Integer, ByRef DIMENSION As Integer)

    Public Declare Sub C_SET_INT_DIM Lib "pp_optimize.dll" (ByRef SAFEARRAY1() As Integer, ByRef SAFEARRAY2() As Integer)

    ''' <summary>
    ''' Up to four dimension sizes can be given, and each omitted one is sent as 0. The array is
    ''' ByRef, so the call receives the caller's variable rather than a copy of it.
    ''' </summary>
    Public Declare Sub C_LONG_REDIM Lib "pp_optimize.dll" (ByRef SAFEARRAY1() As Integer, Optional ByVal DIM1 As Integer = 0, Optional ByVal DIM2 As Integer = 0, Optional ByVal DIM3 As Integer = 0, Optional ByVal DIM4 As Integer = 0)

    ''' <summary>
    ''' Every bound defaults to lower 0 and upper -1. A call with no bounds therefore sends an upper
    ''' bound below its lower bound for all four dimensions, and the native routine decides what
    ''' that pair selects. The Integer result is 32-bit, up to 2,147,483,647.
    ''' </summary>
    Public Declare Function C_SUM_IVEC Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Integer, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1) As Integer

    ''' <summary>
    ''' The two-array routines take eight lower and upper pairs, twice the four dimension pairs of
    ''' the single-array routines. Each pair uses the same 0 and -1 defaults.
    ''' </summary>
    Public Declare Sub C_IVEC_AS Lib "pp_optimize.dll" (ByRef SAFEARRAY1() As Integer, ByRef SAFEARRAY2() As Integer, Optional ByVal LOWER1 As Integer = 0, Optional ByVal UPPER1 As Integer = -1, Optional ByVal LOWER2 As Integer = 0, Optional ByVal UPPER2 As Integer = -1, Optional ByVal LOWER3 As Integer = 0, Optional ByVal UPPER3 As Integer = -1, Optional ByVal LOWER4 As Integer = 0, Optional ByVal UPPER4 As Integer = -1, Optional ByVal LOWER5 As Integer = 0, Optional ByVal UPPER5 As Integer = -1, Optional ByVal LOWER6 As Integer = 0, Optional ByVal UPPER6 As Integer = -1, Optional ByVal LOWER7 As Integer = 0, Optional ByVal UPPER7 As Integer = -1, Optional ByVal LOWER8 As Integer = 0, Optional ByVal UPPER8 As Integer = -1)

    ''' <summary>
    ''' The constant goes across by value as a 32-bit Integer. Only the array argument can be
    ''' changed by the call.
    ''' </summary>
    Public Declare Sub C_IVEC_AS_CONST Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Integer, ByVal ICONST As Integer, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1)

    ''' <summary>
    ''' VINDEX is ByRef, so the routine can report a position through it alongside the Integer it
    ''' returns. The caller must pass a variable to see that position.
    ''' </summary>
    Public Declare Function C_MAX_IVEC Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Integer, ByRef VINDEX As Integer, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1) As Integer

    Public Declare Function C_MIN_IVEC Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Integer, ByRef VINDEX As Integer, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1) As Integer

    ''' <summary>
    ''' The return is declared as a SafeArray, so the runtime builds a new managed Integer array
    ''' from the returned SAFEARRAY. The result is a separate array from SAFEARRAYIN.
    ''' </summary>
    Public Declare Function C_IVEC_ABS Lib "pp_optimize.dll" (ByRef SAFEARRAYIN() As Integer, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1) As <MarshalAs(UnmanagedType.SafeArray)> Integer()

    ''' <summary>
    ''' A Sub with only the array and bounds, so any effect is visible only through the ByRef array.
    ''' </summary>
    Public Declare Sub C_IVEC_AS_INDEX Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Integer, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1)

    ''' <summary>
    ''' Same shape as C_IVEC_ABS: ByRef input, four optional bound pairs and a freshly built Integer
    ''' array as the result.
    ''' </summary>
    Public Declare Function C_IVEC_SGN Lib "pp_optimize.dll" (ByRef SAFEARRAYIN() As Integer, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1) As <MarshalAs(UnmanagedType.SafeArray)> Integer()
    'Vector Operators.....
    Public Declare Function C_IVEC_OP Lib "pp_optimize.dll" (ByRef SAFEARRAY1() As Integer, ByVal OP_STRING As String, ByRef SAFEARRAY2() As Integer, Optional ByVal LOWER1 As Integer = 0, Optional ByVal UPPER1 As Integer = -1, Optional ByVal LOWER2 As Integer = 0, Optional ByVal UPPER2 As Integer = -1, Optional ByVal LOWER3 As Integer = 0, Optional ByVal UPPER3 As Integer = -1, Optional ByVal LOWER4 As Integer = 0, Optional ByVal UPPER4 As Integer = -1, Optional ByVal LOWER5 As Integer = 0, Optional ByVal UPPER5 As Integer = -1, Optional ByVal LOWER6 As Integer = 0, Optional ByVal UPPER6 As Integer = -1, Optional ByVal LOWER7 As Integer = 0, Optional ByVal UPPER7 As Integer = -1, Optional ByVal LOWER8 As Integer = 0, Optional ByVal UPPER8 As Integer = -1) As <MarshalAs(UnmanagedType.SafeArray)> Integer()

    ''' <summary>
    ''' Takes the same arguments as C_IVEC_OP and also returns a SafeArray-built Integer array. The
    ''' two differ only in the entry point called. OP_STRING is sent as ANSI text and interpreted by
    ''' the native routine.
    ''' </summary>
    Public Declare Function C_IVEC_AS_OP Lib "pp_optimize.dll" (ByRef SAFEARRAY1() As Integer, ByVal OP_STRING As String, ByRef SAFEARRAY2() As Integer, Optional ByVal LOWER1 As Integer = 0, Optional ByVal UPPER1 As Integer = -1, Optional ByVal LOWER2 As Integer = 0, Optional ByVal UPPER2 As Integer = -1, Optional ByVal LOWER3 As Integer = 0, Optional ByVal UPPER3 As Integer = -1, Optional ByVal LOWER4 As Integer = 0, Optional ByVal UPPER4 As Integer = -1, Optional ByVal LOWER5 As Integer = 0, Optional ByVal UPPER5 As Integer = -1, Optional ByVal LOWER6 As Integer = 0, Optional ByVal UPPER6 As Integer = -1, Optional ByVal LOWER7 As Integer = 0, Optional ByVal UPPER7 As Integer = -1, Optional ByVal LOWER8 As Integer = 0, Optional ByVal UPPER8 As Integer = -1) As <MarshalAs(UnmanagedType.SafeArray)> Integer()

    ''' <summary>
    ''' The Sub form of the constant operator returns nothing, so any result is visible only through
    ''' the ByRef array. C_IVEC_OP_CONST below returns a new array instead.
    ''' </summary>
    Public Declare Sub C_IVEC_AS_OP_CONST Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Integer, ByVal OP_STRING As String, ByVal ICONST As Integer, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1)

    ''' <summary>
    ''' ICONST is a 32-bit Integer here, whereas the Double routines take a Double constant. An
    ''' operand with a fraction must use the RVEC forms.
    ''' </summary>
    Public Declare Function C_IVEC_OP_CONST Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Integer, ByVal OP_STRING As String, ByVal ICONST As Integer, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1) As <MarshalAs(UnmanagedType.SafeArray)> Integer()

    ''' <summary>
    ''' The Double counterpart of C_SUM_IVEC keeps the same bounds and defaults but returns a
    ''' Double.
    ''' </summary>
    Public Declare Function C_SUM_RVEC Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Double, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1) As Double

    Public Declare Sub C_RVEC_AS Lib "pp_optimize.dll" (ByRef SAFEARRAY1() As Double, ByRef SAFEARRAY2() As Double, Optional ByVal LOWER1 As Integer = 0, Optional ByVal UPPER1 As Integer = -1, Optional ByVal LOWER2 As Integer = 0, Optional ByVal UPPER2 As Integer = -1, Optional ByVal LOWER3 As Integer = 0, Optional ByVal UPPER3 As Integer = -1, Optional ByVal LOWER4 As Integer = 0, Optional ByVal UPPER4 As Integer = -1, Optional ByVal LOWER5 As Integer = 0, Optional ByVal UPPER5 As Integer = -1, Optional ByVal LOWER6 As Integer = 0, Optional ByVal UPPER6 As Integer = -1, Optional ByVal LOWER7 As Integer = 0, Optional ByVal UPPER7 As Integer = -1, Optional ByVal LOWER8 As Integer = 0, Optional ByVal UPPER8 As Integer = -1)

    ''' <summary>
    ''' The constant parameter is named ICONST as in the Integer routine, yet it is declared Double
    ''' and passed as a Double.
    ''' </summary>
    Public Declare Sub C_RVEC_AS_CONST Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Double, ByVal ICONST As Double, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1)

    ''' <summary>
    ''' The array holds Doubles but the declared return is Integer, and VINDEX is still a ByRef
    ''' Integer.
    ''' </summary>
    Public Declare Function C_MAX_RVEC Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Double, ByRef VINDEX As Integer, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1) As Integer

    ''' <summary>
    ''' Same parameters as C_MAX_RVEC but the return is declared Double. Choose this entry point
    ''' when the Double result is needed.
    ''' </summary>
    Public Declare Function C_MAX_RVEC2 Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Double, ByRef VINDEX As Integer, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1) As Double

    ''' <summary>
    ''' Mirrors C_MAX_RVEC: Integer return plus a ByRef VINDEX. C_MIN_RVEC2 below is the
    ''' Double-returning form.
    ''' </summary>
    Public Declare Function C_MIN_RVEC Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Double, ByRef VINDEX As Integer, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1) As Integer

    Public Declare Function C_MIN_RVEC2 Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Double, ByRef VINDEX As Integer, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1) As Double

    ''' <summary>
    ''' Returns a new Double array built from the SAFEARRAY the native routine hands back.
    ''' SAFEARRAYIN is passed ByRef alongside it.
    ''' </summary>
    Public Declare Function C_RVEC_ABS Lib "pp_optimize.dll" (ByRef SAFEARRAYIN() As Double, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1) As <MarshalAs(UnmanagedType.SafeArray)> Double()

    Public Declare Sub C_RVEC_AS_INDEX Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Double, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1)

    Public Declare Function C_RVEC_SGN Lib "pp_optimize.dll" (ByRef SAFEARRAYIN() As Double, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1) As <MarshalAs(UnmanagedType.SafeArray)> Double()

    'Vector Operators...
    Public Declare Function C_RVEC_OP Lib "pp_optimize.dll" (ByRef SAFEARRAY1() As Double, ByVal OP_STRING As String, ByRef SAFEARRAY2() As Double, Optional ByVal LOWER1 As Integer = 0, Optional ByVal UPPER1 As Integer = -1, Optional ByVal LOWER2 As Integer = 0, Optional ByVal UPPER2 As Integer = -1, Optional ByVal LOWER3 As Integer = 0, Optional ByVal UPPER3 As Integer = -1, Optional ByVal LOWER4 As Integer = 0, Optional ByVal UPPER4 As Integer = -1, Optional ByVal LOWER5 As Integer = 0, Optional ByVal UPPER5 As Integer = -1, Optional ByVal LOWER6 As Integer = 0, Optional ByVal UPPER6 As Integer = -1, Optional ByVal LOWER7 As Integer = 0, Optional ByVal UPPER7 As Integer = -1, Optional ByVal LOWER8 As Integer = 0, Optional ByVal UPPER8 As Integer = -1) As <MarshalAs(UnmanagedType.SafeArray)> Double()

    ''' <summary>
    ''' Matches C_RVEC_OP argument for argument and also returns a new Double array; only the
    ''' exported name differs.
    ''' </summary>
    Public Declare Function C_RVEC_AS_OP Lib "pp_optimize.dll" (ByRef SAFEARRAY1() As Double, ByVal OP_STRING As String, ByRef SAFEARRAY2() As Double, Optional ByVal LOWER1 As Integer = 0, Optional ByVal UPPER1 As Integer = -1, Optional ByVal LOWER2 As Integer = 0, Optional ByVal UPPER2 As Integer = -1, Optional ByVal LOWER3 As Integer = 0, Optional ByVal UPPER3 As Integer = -1, Optional ByVal LOWER4 As Integer = 0, Optional ByVal UPPER4 As Integer = -1, Optional ByVal LOWER5 As Integer = 0, Optional ByVal UPPER5 As Integer = -1, Optional ByVal LOWER6 As Integer = 0, Optional ByVal UPPER6 As Integer = -1, Optional ByVal LOWER7 As Integer = 0, Optional ByVal UPPER7 As Integer = -1, Optional ByVal LOWER8 As Integer = 0, Optional ByVal UPPER8 As Integer = -1) As <MarshalAs(UnmanagedType.SafeArray)> Double()

    ''' <summary>
    ''' Sub form with a Double constant: results appear only in the ByRef array. C_RVEC_OP_CONST
    ''' returns a new array instead.
    ''' </summary>
    Public Declare Sub C_RVEC_AS_OP_CONST Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Double, ByVal OP_STRING As String, ByVal RCONST As Double, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1)

    Public Declare Function C_RVEC_OP_CONST Lib "pp_optimize.dll" (ByRef SAFEARRAY() As Double, ByVal OP_STRING As String, ByVal RCONST As Double, Optional ByVal DIM1LOWER As Integer = 0, Optional ByVal DIM1UPPER As Integer = -1, Optional ByVal DIM2LOWER As Integer = 0, Optional ByVal DIM2UPPER As Integer = -1, Optional ByVal DIM3LOWER As Integer = 0, Optional ByVal DIM3UPPER As Integer = -1, Optional ByVal DIM4LOWER As Integer = 0, Optional ByVal DIM4UPPER As Integer = -1) As <MarshalAs(UnmanagedType.SafeArray)> Double()


    'Imaging Routines..
    Public Declare Sub C_IN_STICK Lib "pp_optimize.dll" (ByVal STX_1 As Integer, ByVal STY_1 As Integer, ByVal STX_2 As Integer, ByVal STY_2 As Integer, ByVal STICK_WIDTH As Integer, ByVal POINT_NUM As Integer, ByRef IN_STICK_X As Integer, ByRef IN_STICK_Y As Integer)

    '******************************************************
    'String Routines...
    '******************************************************
    Public Declare Function C_STRING_SUBTRACT Lib "pp_optimize.dll" (ByVal STRING1 As String, ByVal STRING2 As String) As String

    ''' <summary>
    ''' Inputs are raw pointers, yet the result is a String copied and freed by the marshaler. The
    ''' caller frees only the memory behind the two inputs.
    ''' </summary>
    Public Declare Function C_STRING_SUBTRACT_BSTR Lib "pp_optimize.dll" (ByVal STRING1_PTR As IntPtr, ByVal STRING2_PTR As IntPtr) As String

    ''' <summary>
    ''' ELEM_NUM is passed by value and the answer is the Integer return. The String form converts
    ''' STRING1 to ANSI first, while C_ASK_BSTR below reads caller-prepared memory.
    ''' </summary>
    Public Declare Function C_ASK Lib "pp_optimize.dll" (ByVal STRING1 As String, ByVal ELEM_NUM As Integer) As Integer

    Public Declare Function C_ASK_BSTR Lib "pp_optimize.dll" (ByVal STRING_PTR As IntPtr, ByVal ELEM_NUM As Integer) As Integer

    ''' <summary>
    ''' START_POS is sent as given, and any base the native routine assumes is not adjusted here.
    ''' </summary>
    Public Declare Function C_MATCH Lib "pp_optimize.dll" (ByVal STRING1 As String, ByVal STRING2 As String, ByVal START_POS As Integer) As Integer

    Public Declare Function C_MATCH_BSTR Lib "pp_optimize.dll" (ByVal STRING1_PTR As IntPtr, ByVal STRING2_PTR As IntPtr, ByVal START_POS As Integer) As Integer

    ''' <summary>
    ''' TransparentBlt is the Windows API that copies a rectangle from the source device context to
    ''' the destination one. Pixels matching the crTransparent color are left out, and the source is
    ''' stretched when the two sizes differ. Every parameter lacks ByRef, so all are ByVal, and the
    ''' Boolean return marshals from the Win32 BOOL result.
    ''' </summary>
    Public Declare Function TransparentBlt Lib "Msimg32.dll" (hdcDest As Integer, nXOriginDest As Integer, nYOriginDest As Integer, nWidthDest As Integer, nHeightDest As Integer, hdcSrc As Integer, nXOriginSrc As Integer, nYOriginSrc As Integer, nWidthSrc As Integer,
    nHeightSrc As Integer, crTransparent As Integer) As Boolean

    '******************************************************
    'Byte routines...
    '******************************************************
    'Byte Operators...
    Public Declare Function C_STR2BYTE Lib "pp_optimize.dll" (ByVal TEST_STRING As String) As <MarshalAs(UnmanagedType.SafeArray)> Byte()
    ''' <summary>
    ''' These Byte routines return raw bytes through SafeArray marshaling, so the native output
    ''' skips the ANSI-to-String conversion on the way back. CODE_PAGE can turn those bytes into
    ''' text.
    ''' </summary>
    Public Declare Function C_EXTRACT_BYTE Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal OCCURENCE As Integer, ByVal DELIMITER As String) As <MarshalAs(UnmanagedType.SafeArray)> Byte()

    ''' <summary>
    ''' The pointer twin takes caller-owned input memory and still returns a managed Byte array
    ''' built from the returned SAFEARRAY.
    ''' </summary>
    Public Declare Function C_EXTRACT_BYTE_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As IntPtr, ByVal OCCURENCE As Integer, ByVal DELIMITER_PTR As IntPtr) As <MarshalAs(UnmanagedType.SafeArray)> Byte()
    ''' <summary>
    ''' Byte-array counterpart of C_INSERT, with the same argument order, so a call can move between
    ''' the two by changing only the function name and the result type.
    ''' </summary>
    Public Declare Function C_INSERT_BYTE Lib "pp_optimize.dll" (ByVal INSERT_STRING As String, ByVal TEST_STRING As String, ByVal OCCURENCE As Integer, ByVal DELIMITER As String) As <MarshalAs(UnmanagedType.SafeArray)> Byte()
    ''' <summary>
    ''' All three string inputs are addresses the caller keeps valid for the call. The combined
    ''' result comes back as bytes.
    ''' </summary>
    Public Declare Function C_INSERT_BYTE_BSTR Lib "pp_optimize.dll" (ByVal INSERT_STRING_PTR As IntPtr, ByVal TEST_STRING_PTR As IntPtr, ByVal OCCURENCE As Integer, ByVal DELIMITER_PTR As IntPtr) As <MarshalAs(UnmanagedType.SafeArray)> Byte()
    ''' <summary>
    ''' Byte-array counterpart of C_STRING_SUBTRACT: inputs are marshaled as ANSI text and the
    ''' result is left as raw bytes.
    ''' </summary>
    Public Declare Function C_SUBTRACT_BYTE Lib "pp_optimize.dll" (ByVal STRING1 As String, ByVal STRING2 As String) As <MarshalAs(UnmanagedType.SafeArray)> Byte()
    ''' <summary>
    ''' Pointer inputs and a SafeArray Byte result, matching the pattern of the other _BSTR byte
    ''' routines.
    ''' </summary>
    Public Declare Function C_SUBTRACT_BYTE_BSTR Lib "pp_optimize.dll" (ByVal STRING1_PTR As IntPtr, ByVal STRING2_PTR As IntPtr) As <MarshalAs(UnmanagedType.SafeArray)> Byte()

    ''' <summary>
    ''' An upper bound of 4 creates five elements, indices 0 through 4, each starting as
    ''' IntPtr.Zero. The _BSTR routines can take these slots as pointer arguments, so whatever
    ''' stored an address must keep that memory alive while it is used.
    ''' </summary>
    Public C_STRING_PTR(4) As IntPtr

    ''' <summary>
    ''' Declare string marshaling uses the system ANSI code page rather than this encoding. The two
    ''' agree only on systems whose ANSI code page is 1252, so bytes decoded with CODE_PAGE can
    ''' differ from the text the String routines return elsewhere.
    ''' </summary>
    Public CODE_PAGE As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252) '使用Windows 1252編碼(西方)
End Module
