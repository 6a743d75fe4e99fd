' Declares the native entry points in pp_optimize.dll and adds managed helpers that supply their
' inputs and read their results. The entry points cover string searching, field extraction and
' insertion, string subtraction, integer and Double array arithmetic and a linear optimizer; GDI's
' TransparentBlt is declared as well. Most string routines come in pairs. One form takes .NET
' strings, which a Declare without a charset modifier marshals as ANSI text. Its _BSTR twin takes
' raw pointers, normally obtained from StrPtr. StrPtr keeps its pointers in the shared five-slot
' C_STRING_PTR ring, and BufPtr keeps its block in C_BUFFER_PTR. The VBNET_ wrappers call the
' byte-array forms and decode the bytes with the shared CODE_PAGE encoding, so that one setting
' shapes every string they return.
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.Runtime.InteropServices

''' <summary>
''' Because this is a Module, its fields are shared program-wide. There is one C_BUFFER_PTR, one
''' C_STRING_PTR ring and one CODE_PAGE for every caller, so a change made by one caller is seen by
''' all.
''' </summary>
Module modCFunctions

    ''**************DLL ROUTINES*****************
    ''*******************************************
    'THESE ARE SPECIAL ROUTINES THAT ARE
    ''CALLED BY THE PI LISP EDITOR
    'TO SPEED UP THE EDITOR'S
    'OPERATION
    ''*******************************************
    Declare Sub C_SETUP_BUF Lib "pp_optimize.dll" (ByVal C_BUFFER_PTR As System.IntPtr)
    ''' <summary>
    ''' Only APP_PATH is required. VB fills omitted Optional arguments with the listed defaults at
    ''' each call site, so a changed default reaches only callers that are recompiled. The String
    ''' arguments go across as ANSI text, and the Booleans go across as 4-byte Win32 BOOL values,
    ''' the default for Boolean in a Declare.
    ''' </summary>
    Declare Function C_LINEAR_OPTIMIZER Lib "pp_optimize.dll" ( _
                     ByVal APP_PATH As String, _
             Optional ByVal OPT_VERSION As Byte = 1, _
             Optional ByVal MIN_DROP_LENGTH As Double = 24, _
             Optional ByVal DROP_VALUE As Double = 0.1, _
             Optional ByVal LOG_WINNING_LOGIC As Boolean = False, _
             Optional ByVal SETTING_INI As String = "", _
             Optional ByVal WINOPT_STK As String = "", _
             Optional ByVal STOCK_SORT_DISABLE As Boolean = False) _
         As Int32
    ''' <summary>
    ''' Takes no arguments and returns a raw pointer. An IntPtr result gets no marshalling, so the
    ''' managed side must read or copy whatever the pointer refers to by itself.
    ''' </summary>
    Declare Function C_WINOPT_PATTERN Lib "pp_optimize.dll" () As System.IntPtr
    ''' <summary>
    ''' Each C_FIND_ routine has a String form and a _BSTR form; both take the same integers and
    ''' return an Int32. C_FIND_EQ passes LOOK_FOR second, while the GT, LT, GE, LE and MIN/MAX
    ''' forms pass it after NUMBER_OF_BYTES. Arguments therefore cannot be carried from one form to
    ''' another by position.
    ''' </summary>
    Declare Function C_FIND_EQ Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal LOOK_FOR As String, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    ''' <summary>
    ''' The pointers must stay valid for the whole call. A pointer from StrPtr is freed once StrPtr
    ''' has been called five more times, so take both pointers just before the call.
    ''' </summary>
    Declare Function C_FIND_EQ_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As System.IntPtr, ByVal LOOK_FOR_PTR As System.IntPtr, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    ''' <summary>
    ''' The argument order here (string, start, count, target, step, occurrence) is shared by every
    ''' comparison search below.
    ''' </summary>
    Declare Function C_FIND_GT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR As String, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_GT_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As System.IntPtr, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR_PTR As System.IntPtr, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    ''' <summary>
    ''' Same argument list as C_FIND_GT, so the two can be exchanged by changing only the entry
    ''' point name.
    ''' </summary>
    Declare Function C_FIND_LT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR As String, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_LT_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As System.IntPtr, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR_PTR As System.IntPtr, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    ''' <summary>
    ''' Returns a raw pointer that the caller must read itself. VBNET_EXTRACT takes the same three
    ''' arguments but goes through C_EXTRACT_BYTE and returns a .NET String.
    ''' </summary>
    Declare Function C_EXTRACT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal OCCURENCE As Int32, ByVal DELIMITER As String) As System.IntPtr
    ''' <summary>
    ''' The String result is converted by the marshaller into a managed string. The inputs are
    ''' pointers, not strings, so they must come from StrPtr or an equivalent BSTR allocation.
    ''' </summary>
    Declare Function C_EXTRACT_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As System.IntPtr, ByVal OCCURENCE As Int32, ByVal DELIMITER_PTR As System.IntPtr) As String
    ''' <summary>
    ''' Same arguments as C_EXTRACT, but the result comes back as a marshalled String rather than a
    ''' pointer. It has no _BSTR twin.
    ''' </summary>
    Declare Function C_TPS_EXTRACT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal OCCURENCE As Int32, ByVal DELIMITER As String) As String
    ''' <summary>
    ''' INSERT_STRING comes first and the string being worked on second; swapping them still
    ''' compiles because both are String. The result comes back as a String.
    ''' </summary>
    Declare Function C_INSERT Lib "pp_optimize.dll" (ByVal INSERT_STRING As String, ByVal TEST_STRING As String, ByVal OCCURENCE As Int32, ByVal DELIMITER As String) As String
    ''' <summary>
    ''' BSTR twin of C_INSERT with the same argument order. VBNET_INSERT_BSTR reaches the byte-array
    ''' form of this call instead.
    ''' </summary>
    Declare Function C_INSERT_BSTR Lib "pp_optimize.dll" (ByVal INSERT_STRING_PTR As System.IntPtr, ByVal TEST_STRING_PTR As System.IntPtr, ByVal OCCURENCE As Int32, ByVal DELIMITER_PTR As System.IntPtr) As String
    Declare Function C_FIND_GE Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR As String, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_GE_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As System.IntPtr, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR_PTR As System.IntPtr, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_LE Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR As String, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_LE_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As System.IntPtr, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR_PTR As System.IntPtr, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    ''' <summary>
    ''' The MAX_ and MIN_ searches take exactly the same argument list as the plain comparisons, so
    ''' choosing one of them changes only the entry point.
    ''' </summary>
    Declare Function C_FIND_MAX_GT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR As String, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_MAX_GT_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As System.IntPtr, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR_PTR As System.IntPtr, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_MIN_GT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR As String, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_MIN_GT_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As System.IntPtr, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR_PTR As System.IntPtr, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_MAX_LT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR As String, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_MAX_LT_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As System.IntPtr, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR_PTR As System.IntPtr, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_MIN_LT Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR As String, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_MIN_LT_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As System.IntPtr, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR_PTR As System.IntPtr, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_MAX_GE Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR As String, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_MAX_GE_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As System.IntPtr, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR_PTR As System.IntPtr, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_MAX_LE Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR As String, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_MAX_LE_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As System.IntPtr, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR_PTR As System.IntPtr, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_MIN_GE Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR As String, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_MIN_GE_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As System.IntPtr, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR_PTR As System.IntPtr, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_MIN_LE Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR As String, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32
    Declare Function C_FIND_MIN_LE_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As System.IntPtr, ByVal STARTING_BYTE As Int32, ByVal NUMBER_OF_BYTES As Int32, ByVal LOOK_FOR_PTR As System.IntPtr, ByVal STEP_BY As Int32, ByVal OCCURENCE As Int32) As Int32


    ''' <summary>
    ''' Arrays cross into native code as COM SAFEARRAYs, which carry their own bounds and element
    ''' type. Passing them ByRef lets the native routine replace the caller's array variable. PARAM
    ''' is 0 when omitted, and the result is a 16-bit integer.
    ''' </summary>
    Declare Function C_IIM Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Int32, Optional ByVal PARAM As Int32 = 0) As Int16
    ''' <summary>
    ''' DIMENSION is ByRef, so the native routine can write a value back into it. Pass a variable
    ''' rather than an expression, or the written value is lost.
    ''' </summary>
    Declare Sub C_INT_DIM Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY1() As Int32, <MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY2() As Int32, ByRef DIMENSION As Int32)
    Declare Sub C_SET_INT_DIM Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY1() As Int32, <MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY2() As Int32)
    ''' <summary>
    ''' The four DIM arguments each default to 0 when omitted. SAFEARRAY1 is ByRef, so the native
    ''' side can hand back a differently sized array.
    ''' </summary>
    Declare Sub C_LONG_REDIM Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY1() As Int32, Optional ByVal DIM1 As Int32 = 0, Optional ByVal DIM2 As Int32 = 0, Optional ByVal DIM3 As Int32 = 0, Optional ByVal DIM4 As Int32 = 0)
    ''' <summary>
    ''' The optional bounds come in DIMnLOWER/DIMnUPPER pairs for up to four dimensions, each pair
    ''' defaulting to 0 and -1. The native routine decides what range 0 and -1 select.
    ''' </summary>
    Declare Function C_SUM_IVEC Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Int32, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1) As Int32
    ''' <summary>
    ''' Two arrays with eight LOWERn/UPPERn pairs, each defaulting to 0 and -1. Both arrays are
    ''' ByRef SAFEARRAYs of Int32.
    ''' </summary>
    Declare Sub C_IVEC_AS Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY1() As Int32, <MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY2() As Int32, Optional ByVal LOWER1 As Int32 = 0, Optional ByVal UPPER1 As Int32 = -1, Optional ByVal LOWER2 As Int32 = 0, Optional ByVal UPPER2 As Int32 = -1, Optional ByVal LOWER3 As Int32 = 0, Optional ByVal UPPER3 As Int32 = -1, Optional ByVal LOWER4 As Int32 = 0, Optional ByVal UPPER4 As Int32 = -1, Optional ByVal LOWER5 As Int32 = 0, Optional ByVal UPPER5 As Int32 = -1, Optional ByVal LOWER6 As Int32 = 0, Optional ByVal UPPER6 As Int32 = -1, Optional ByVal LOWER7 As Int32 = 0, Optional ByVal UPPER7 As Int32 = -1, Optional ByVal LOWER8 As Int32 = 0, Optional ByVal UPPER8 As Int32 = -1)
    ''' <summary>
    ''' ICONST is passed by value alongside the array; the four bound pairs behave as in C_SUM_IVEC.
    ''' </summary>
    Declare Sub C_IVEC_AS_CONST Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Int32, ByVal ICONST As Int32, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1)
    ''' <summary>
    ''' Besides the Int32 result, VINDEX is ByRef and can be written by the native routine, so it
    ''' must be a variable for the caller to see that value.
    ''' </summary>
    Declare Function C_MAX_IVEC Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Int32, ByRef VINDEX As Int32, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1) As Int32
    Declare Function C_MIN_IVEC Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Int32, ByRef VINDEX As Int32, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1) As Int32
    ''' <summary>
    ''' The result arrives as a new managed Int32 array built from the returned SAFEARRAY.
    ''' SAFEARRAYIN is still passed ByRef.
    ''' </summary>
    Declare Function C_IVEC_ABS Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAYIN() As Int32, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1) As <MarshalAs(UnmanagedType.SafeArray)> Int32()
    ''' <summary>
    ''' A Sub with no result; any effect reaches the caller only through the ByRef SAFEARRAY.
    ''' </summary>
    Declare Sub C_IVEC_AS_INDEX Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Int32, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1)
    Declare Function C_IVEC_SGN Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAYIN() As Int32, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1) As <MarshalAs(UnmanagedType.SafeArray)> Int32()
    ''' <summary>
    ''' OP_STRING goes across as ANSI text; which strings are accepted is decided by the native
    ''' routine. C_IVEC_AS_OP below has the identical signature, so a mix-up between the two is not
    ''' caught by the compiler.
    ''' </summary>
    Declare Function C_IVEC_OP Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY1() As Int32, ByVal OP_STRING As String, <MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY2() As Int32, Optional ByVal LOWER1 As Int32 = 0, Optional ByVal UPPER1 As Int32 = -1, Optional ByVal LOWER2 As Int32 = 0, Optional ByVal UPPER2 As Int32 = -1, Optional ByVal LOWER3 As Int32 = 0, Optional ByVal UPPER3 As Int32 = -1, Optional ByVal LOWER4 As Int32 = 0, Optional ByVal UPPER4 As Int32 = -1, Optional ByVal LOWER5 As Int32 = 0, Optional ByVal UPPER5 As Int32 = -1, Optional ByVal LOWER6 As Int32 = 0, Optional ByVal UPPER6 As Int32 = -1, Optional ByVal LOWER7 As Int32 = 0, Optional ByVal UPPER7 As Int32 = -1, Optional ByVal LOWER8 As Int32 = 0, Optional ByVal UPPER8 As Int32 = -1) As <MarshalAs(UnmanagedType.SafeArray)> Int32()
    Declare Function C_IVEC_AS_OP Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY1() As Int32, ByVal OP_STRING As String, <MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY2() As Int32, Optional ByVal LOWER1 As Int32 = 0, Optional ByVal UPPER1 As Int32 = -1, Optional ByVal LOWER2 As Int32 = 0, Optional ByVal UPPER2 As Int32 = -1, Optional ByVal LOWER3 As Int32 = 0, Optional ByVal UPPER3 As Int32 = -1, Optional ByVal LOWER4 As Int32 = 0, Optional ByVal UPPER4 As Int32 = -1, Optional ByVal LOWER5 As Int32 = 0, Optional ByVal UPPER5 As Int32 = -1, Optional ByVal LOWER6 As Int32 = 0, Optional ByVal UPPER6 As Int32 = -1, Optional ByVal LOWER7 As Int32 = 0, Optional ByVal UPPER7 As Int32 = -1, Optional ByVal LOWER8 As Int32 = 0, Optional ByVal UPPER8 As Int32 = -1) As <MarshalAs(UnmanagedType.SafeArray)> Int32()
    ''' <summary>
    ''' Unlike C_IVEC_OP_CONST, which returns an array, this form is a Sub, so its result can only
    ''' come back through the ByRef SAFEARRAY.
    ''' </summary>
    Declare Sub C_IVEC_AS_OP_CONST Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Int32, ByVal OP_STRING As String, ByVal ICONST As Int32, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1)
    Declare Function C_IVEC_OP_CONST Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Int32, ByVal OP_STRING As String, ByVal ICONST As Int32, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1) As <MarshalAs(UnmanagedType.SafeArray)> Int32()
    ''' <summary>
    ''' The _RVEC routines mirror the _IVEC ones with Double arrays, while the bound arguments stay
    ''' Int32 with the same 0 and -1 defaults.
    ''' </summary>
    Declare Function C_SUM_RVEC Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Double, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1) As Double
    Declare Sub C_RVEC_AS Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY1() As Double, <MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY2() As Double, Optional ByVal LOWER1 As Int32 = 0, Optional ByVal UPPER1 As Int32 = -1, Optional ByVal LOWER2 As Int32 = 0, Optional ByVal UPPER2 As Int32 = -1, Optional ByVal LOWER3 As Int32 = 0, Optional ByVal UPPER3 As Int32 = -1, Optional ByVal LOWER4 As Int32 = 0, Optional ByVal UPPER4 As Int32 = -1, Optional ByVal LOWER5 As Int32 = 0, Optional ByVal UPPER5 As Int32 = -1, Optional ByVal LOWER6 As Int32 = 0, Optional ByVal UPPER6 As Int32 = -1, Optional ByVal LOWER7 As Int32 = 0, Optional ByVal UPPER7 As Int32 = -1, Optional ByVal LOWER8 As Int32 = 0, Optional ByVal UPPER8 As Int32 = -1)
    ''' <summary>
    ''' The constant here is a Double even though the parameter keeps the ICONST name used by the
    ''' integer version.
    ''' </summary>
    Declare Sub C_RVEC_AS_CONST Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Double, ByVal ICONST As Double, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1)
    Declare Function C_MAX_RVEC Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Double, ByRef VINDEX As Int32, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1) As Int32
    ''' <summary>
    ''' Same arguments as C_MAX_RVEC, but the result is a Double rather than an Int32; VINDEX is
    ''' still ByRef.
    ''' </summary>
    Declare Function C_MAX_RVEC2 Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Double, ByRef VINDEX As Int32, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1) As Double
    Declare Function C_MIN_RVEC Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Double, ByRef VINDEX As Int32, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1) As Int32
    ''' <summary>
    ''' Pairs with C_MIN_RVEC the way C_MAX_RVEC2 pairs with C_MAX_RVEC: same inputs, Double result.
    ''' </summary>
    Declare Function C_MIN_RVEC2 Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Double, ByRef VINDEX As Int32, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1) As Double
    Declare Function C_RVEC_ABS Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAYIN() As Double, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1) As <MarshalAs(UnmanagedType.SafeArray)> Double()
    Declare Sub C_RVEC_AS_INDEX Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Double, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1)
    Declare Function C_RVEC_SGN Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAYIN() As Double, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1) As <MarshalAs(UnmanagedType.SafeArray)> Double()
    ''' <summary>
    ''' Both arrays are ByRef Double SAFEARRAYs, and the result comes back as a new Double array.
    ''' C_RVEC_AS_OP has the same signature.
    ''' </summary>
    Declare Function C_RVEC_OP Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY1() As Double, ByVal OP_STRING As String, <MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY2() As Double, Optional ByVal LOWER1 As Int32 = 0, Optional ByVal UPPER1 As Int32 = -1, Optional ByVal LOWER2 As Int32 = 0, Optional ByVal UPPER2 As Int32 = -1, Optional ByVal LOWER3 As Int32 = 0, Optional ByVal UPPER3 As Int32 = -1, Optional ByVal LOWER4 As Int32 = 0, Optional ByVal UPPER4 As Int32 = -1, Optional ByVal LOWER5 As Int32 = 0, Optional ByVal UPPER5 As Int32 = -1, Optional ByVal LOWER6 As Int32 = 0, Optional ByVal UPPER6 As Int32 = -1, Optional ByVal LOWER7 As Int32 = 0, Optional ByVal UPPER7 As Int32 = -1, Optional ByVal LOWER8 As Int32 = 0, Optional ByVal UPPER8 As Int32 = -1) As <MarshalAs(UnmanagedType.SafeArray)> Double()
    Declare Function C_RVEC_AS_OP Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY1() As Double, ByVal OP_STRING As String, <MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY2() As Double, Optional ByVal LOWER1 As Int32 = 0, Optional ByVal UPPER1 As Int32 = -1, Optional ByVal LOWER2 As Int32 = 0, Optional ByVal UPPER2 As Int32 = -1, Optional ByVal LOWER3 As Int32 = 0, Optional ByVal UPPER3 As Int32 = -1, Optional ByVal LOWER4 As Int32 = 0, Optional ByVal UPPER4 As Int32 = -1, Optional ByVal LOWER5 As Int32 = 0, Optional ByVal UPPER5 As Int32 = -1, Optional ByVal LOWER6 As Int32 = 0, Optional ByVal UPPER6 As Int32 = -1, Optional ByVal LOWER7 As Int32 = 0, Optional ByVal UPPER7 As Int32 = -1, Optional ByVal LOWER8 As Int32 = 0, Optional ByVal UPPER8 As Int32 = -1) As <MarshalAs(UnmanagedType.SafeArray)> Double()
    ''' <summary>
    ''' Sub form taking an RCONST Double; any change reaches the caller only through the ByRef
    ''' array.
    ''' </summary>
    Declare Sub C_RVEC_AS_OP_CONST Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Double, ByVal OP_STRING As String, ByVal RCONST As Double, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1)
    Declare Function C_RVEC_OP_CONST Lib "pp_optimize.dll" (<MarshalAs(UnmanagedType.SafeArray)> ByRef SAFEARRAY() As Double, ByVal OP_STRING As String, ByVal RCONST As Double, Optional ByVal DIM1LOWER As Int32 = 0, Optional ByVal DIM1UPPER As Int32 = -1, Optional ByVal DIM2LOWER As Int32 = 0, Optional ByVal DIM2UPPER As Int32 = -1, Optional ByVal DIM3LOWER As Int32 = 0, Optional ByVal DIM3UPPER As Int32 = -1, Optional ByVal DIM4LOWER As Int32 = 0, Optional ByVal DIM4UPPER As Int32 = -1) As <MarshalAs(UnmanagedType.SafeArray)> Double()
    ''' <summary>
    ''' Takes two coordinate pairs, STICK_WIDTH and POINT_NUM by value, and writes its answer into
    ''' IN_STICK_X and IN_STICK_Y. Those two must be variables for the caller to receive the values.
    ''' </summary>
    Declare Sub C_IN_STICK Lib "pp_optimize.dll" (ByVal STX_1 As Int32, ByVal STY_1 As Int32, ByVal STX_2 As Int32, ByVal STY_2 As Int32, ByVal STICK_WIDTH As Int32, ByVal POINT_NUM As Int32, ByRef IN_STICK_X As Int32, ByRef IN_STICK_Y As Int32)

    'RUNS IN STANDARD CODE PAGE (1251)
    Declare Function C_STRING_SUBTRACT Lib "pp_optimize.dll" (ByVal STRING1 As String, ByVal STRING2 As String) As String
    ''' <summary>
    ''' BSTR twin of C_STRING_SUBTRACT. VBNET_STRING_SUBTRACT_BSTR calls the byte-array form of the
    ''' same operation.
    ''' </summary>
    Declare Function C_STRING_SUBTRACT_BSTR Lib "pp_optimize.dll" (ByVal STRING1_PTR As System.IntPtr, ByVal STRING2_PTR As System.IntPtr) As String


    'RETURNS NUMBER OF ELEMENTS IN STRING1
    Declare Function C_ASK Lib "pp_optimize.dll" (ByVal STRING1 As String, ByVal ELEM_NUM As Int32) As Int32
    ''' <summary>
    ''' Pointer form of C_ASK. STRING_PTR must stay valid for the call, and ELEM_NUM is passed by
    ''' value.
    ''' </summary>
    Declare Function C_ASK_BSTR Lib "pp_optimize.dll" (ByVal STRING_PTR As System.IntPtr, ByVal ELEM_NUM As Int32) As Int32

    'RETURNS POSITION OF STRING2 IN STRING1 AT OR AFTER START_POS
    'RUNS IN STANDARD CODE PAGE (1251)
    Declare Function C_MATCH Lib "pp_optimize.dll" (ByVal STRING1 As String, ByVal STRING2 As String, ByVal START_POS As Int32) As Int32
    ''' <summary>
    ''' Pointer form of C_MATCH, with START_POS passed by value and the position returned as an
    ''' Int32.
    ''' </summary>
    Declare Function C_MATCH_BSTR Lib "pp_optimize.dll" (ByVal STRING1_PTR As System.IntPtr, ByVal STRING2_PTR As System.IntPtr, ByVal START_POS As Int32) As Int32


    ''' <summary>
    ''' Windows GDI routine that copies a rectangle from the source device context to the
    ''' destination. Pixels whose colour equals crTransparent are skipped, and differing source and
    ''' destination sizes stretch the image. crTransparent is a COLORREF packed into an Int32, and
    ''' the result is False when the copy fails.
    ''' </summary>
    Declare Function TransparentBlt Lib "Msimg32.dll" (ByVal hdcDest As Int32, ByVal nXOriginDest As Int32, ByVal nYOriginDest As Int32, ByVal nWidthDest As Int32, ByVal nHeightDest As Int32, ByVal hdcSrc As Int32, ByVal nXOriginSrc As Int32, ByVal nYOriginSrc As Int32, ByVal nWidthSrc As Int32, ByVal nHeightSrc As Int32, ByVal crTransparent As Int32) As Boolean


    'BSTR STRING CONVERTION UTILITIES
    Public C_BUFFER_PTR As System.IntPtr
    ''' <summary>
    ''' Declared with upper bound 4, so there are five slots, 0 to 4. A slot holding a nonzero
    ''' pointer owns a BSTR that StrPtr frees when its counter comes round to that slot again.
    ''' </summary>
    Public C_STRING_PTR(4) As System.IntPtr
    ''' <summary>
    ''' The VBNET_ wrappers use this shared encoding to decode the bytes they get back. Code page
    ''' 1252 is single-byte, so an N-byte result becomes an N-character string. Reassigning it
    ''' changes the output of every wrapper.
    ''' </summary>
    Public CODE_PAGE As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252)

    ''' <summary>
    ''' 524288 bytes is 512 KiB, the size BufPtr asks AllocHGlobal for.
    ''' </summary>
    Public Const C_BUFFER_SZ As Integer = 524288

    ''' <summary>
    ''' Allocates an unmanaged block of C_BUFFER_SZ bytes, records it in C_BUFFER_PTR and returns
    ''' it. The pointer has the IntPtr form that C_SETUP_BUF takes. The garbage collector does not
    ''' track this memory; it stays allocated until Marshal.FreeHGlobal is called on it.
    ''' </summary>
    Function BufPtr() As System.IntPtr
        On Error GoTo ErrHandler
        ' AllocHGlobal does not clear the block, so its contents are undefined until something
        ' writes to it. On failure it throws OutOfMemoryException before the field is assigned.
        C_BUFFER_PTR = System.Runtime.InteropServices.Marshal.AllocHGlobal(C_BUFFER_SZ)
        BufPtr = C_BUFFER_PTR
        Exit Function
ErrHandler:
        ' After an error the message is shown and the function returns IntPtr.Zero, while
        ' C_BUFFER_PTR keeps whatever value it held before.
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function
    ''' <summary>
    ''' Copies InputStr into a newly allocated BSTR for the _BSTR routines and returns the pointer.
    ''' It parks the pointer in the C_STRING_PTR ring so the BSTR is freed on a later call. InputStr
    ''' is declared ByRef but is only read.
    ''' </summary>
    Function StrPtr(ByRef InputStr As String) As System.IntPtr
        On Error GoTo ErrHandler
        ' Static, so the value persists across calls and is shared by every caller. It starts at 0
        ' but is incremented before use, so slots are filled in the order 1, 2, 3, 4, 0, 1 and so
        ' on.
        Static COUNTER As Integer = 0
        COUNTER = COUNTER + 1
        ' Wrapping 5 back to 0 keeps the index within the 0 to 4 bounds of C_STRING_PTR.
        If COUNTER = 5 Then COUNTER = 0
        ' The slot's previous BSTR is freed here. A pointer from StrPtr therefore stays valid only
        ' until the fifth following call: the pointer from call 1 (slot 1) is freed during call 6.
        ' The comparison with 0 relies on Option Strict Off to convert 0 to IntPtr.
        If C_STRING_PTR(COUNTER) <> 0 Then
            System.Runtime.InteropServices.Marshal.FreeBSTR(C_STRING_PTR(COUNTER))
        End If
        ' StringToBSTR copies the text into unmanaged memory behind a length prefix. A Nothing
        ' InputStr yields IntPtr.Zero, and the slot is then skipped when freeing next time round.
        C_STRING_PTR(COUNTER) = System.Runtime.InteropServices.Marshal.StringToBSTR(InputStr)
        StrPtr = C_STRING_PTR(COUNTER)
        Exit Function
ErrHandler:
        ' On error the function returns IntPtr.Zero, which the _BSTR routines would receive as a
        ' null pointer.
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function
    ''' <summary>
    ''' Calls C_EXTRACT_BYTE with the same three arguments and decodes the returned bytes through
    ''' CODE_PAGE. The text returned therefore depends on CODE_PAGE and on the bytes the native side
    ''' produced.
    ''' </summary>
    Function VBNET_EXTRACT(ByVal TEST_STRING As String, ByVal OCCURENCE As Int32, ByVal DELIMITER As String) As String
        On Error GoTo ErrHandler
        VBNET_EXTRACT = CODE_PAGE.GetString(C_EXTRACT_BYTE(TEST_STRING, OCCURENCE, DELIMITER))
        Exit Function
ErrHandler:
        ' GetString throws when handed Nothing, so an error in the native call or in decoding ends
        ' here. The message is shown and the function returns Nothing.
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function
    ''' <summary>
    ''' Pointer form of VBNET_EXTRACT; both pointers usually come from StrPtr and must be taken
    ''' within five StrPtr calls of this one.
    ''' </summary>
    Function VBNET_EXTRACT_BSTR(ByVal TEST_STRING_PTR As System.IntPtr, ByVal OCCURENCE As Int32, ByVal DELIMITER_PTR As System.IntPtr) As String
        On Error GoTo ErrHandler
        VBNET_EXTRACT_BSTR = CODE_PAGE.GetString(C_EXTRACT_BYTE_BSTR(TEST_STRING_PTR, OCCURENCE, DELIMITER_PTR))
        Exit Function
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function
    ''' <summary>
    ''' Forwards to C_INSERT_BYTE in the same argument order, with INSERT_STRING first, then decodes
    ''' the bytes with CODE_PAGE. On error it returns Nothing after showing the message.
    ''' </summary>
    Function VBNET_INSERT(ByVal INSERT_STRING As String, ByVal TEST_STRING As String, ByVal OCCURENCE As Int32, ByVal DELIMITER As String) As String
        On Error GoTo ErrHandler
        VBNET_INSERT = CODE_PAGE.GetString(C_INSERT_BYTE(INSERT_STRING, TEST_STRING, OCCURENCE, DELIMITER))
        Exit Function
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function
    ''' <summary>
    ''' Pointer form of VBNET_INSERT. Three StrPtr pointers are needed, which uses three of the five
    ''' ring slots in one call.
    ''' </summary>
    Function VBNET_INSERT_BSTR(ByVal INSERT_STRING_PTR As System.IntPtr, ByVal TEST_STRING_PTR As System.IntPtr, ByVal OCCURENCE As Int32, ByVal DELIMITER_PTR As System.IntPtr) As String
        On Error GoTo ErrHandler
        VBNET_INSERT_BSTR = CODE_PAGE.GetString(C_INSERT_BYTE_BSTR(INSERT_STRING_PTR, TEST_STRING_PTR, OCCURENCE, DELIMITER_PTR))
        Exit Function
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function
    ''' <summary>
    ''' Sends both strings to C_SUBTRACT_BYTE and decodes the resulting bytes with CODE_PAGE. On
    ''' error the message is shown and Nothing is returned.
    ''' </summary>
    Function VBNET_STRING_SUBTRACT(ByVal STRING1 As String, ByVal STRING2 As String) As String
        On Error GoTo ErrHandler
        VBNET_STRING_SUBTRACT = CODE_PAGE.GetString(C_SUBTRACT_BYTE(STRING1, STRING2))
        Exit Function
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function
    ''' <summary>
    ''' Pointer form of VBNET_STRING_SUBTRACT; the two pointers occupy two ring slots, so both
    ''' remain valid for this call.
    ''' </summary>
    Function VBNET_STRING_SUBTRACT_BSTR(ByVal STRING1_PTR As System.IntPtr, ByVal STRING2_PTR As System.IntPtr) As String
        On Error GoTo ErrHandler
        VBNET_STRING_SUBTRACT_BSTR = CODE_PAGE.GetString(C_SUBTRACT_BYTE_BSTR(STRING1_PTR, STRING2_PTR))
        Exit Function
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

#Region "USES UNICODE CODE PAGE TO ENCODE 2 BYTE PER CHARACTER"
    ''' <summary>
    ''' Returns the bytes the native side produces for TEST_STRING, marshalled from a SAFEARRAY into
    ''' a managed Byte array.
    ''' </summary>
    Declare Function C_STR2BYTE Lib "pp_optimize.dll" (ByVal TEST_STRING As String) As <MarshalAs(UnmanagedType.SafeArray)> Byte()
    ''' <summary>
    ''' Backs VBNET_EXTRACT; the returned SAFEARRAY becomes a managed Byte array that the wrapper
    ''' decodes.
    ''' </summary>
    Declare Function C_EXTRACT_BYTE Lib "pp_optimize.dll" (ByVal TEST_STRING As String, ByVal OCCURENCE As Int32, ByVal DELIMITER As String) As <MarshalAs(UnmanagedType.SafeArray)> Byte()
    ''' <summary>
    ''' Backs VBNET_EXTRACT_BSTR, taking the same pointers the wrapper receives.
    ''' </summary>
    Declare Function C_EXTRACT_BYTE_BSTR Lib "pp_optimize.dll" (ByVal TEST_STRING_PTR As System.IntPtr, ByVal OCCURENCE As Int32, ByVal DELIMITER_PTR As System.IntPtr) As <MarshalAs(UnmanagedType.SafeArray)> Byte()
    ''' <summary>
    ''' Backs VBNET_INSERT, with the same argument order as C_INSERT.
    ''' </summary>
    Declare Function C_INSERT_BYTE Lib "pp_optimize.dll" (ByVal INSERT_STRING As String, ByVal TEST_STRING As String, ByVal OCCURENCE As Int32, ByVal DELIMITER As String) As <MarshalAs(UnmanagedType.SafeArray)> Byte()
    ''' <summary>
    ''' Backs VBNET_INSERT_BSTR, taking three BSTR pointers.
    ''' </summary>
    Declare Function C_INSERT_BYTE_BSTR Lib "pp_optimize.dll" (ByVal INSERT_STRING_PTR As System.IntPtr, ByVal TEST_STRING_PTR As System.IntPtr, ByVal OCCURENCE As Int32, ByVal DELIMITER_PTR As System.IntPtr) As <MarshalAs(UnmanagedType.SafeArray)> Byte()
    ''' <summary>
    ''' Backs VBNET_STRING_SUBTRACT.
    ''' </summary>
    Declare Function C_SUBTRACT_BYTE Lib "pp_optimize.dll" (ByVal STRING1 As String, ByVal STRING2 As String) As <MarshalAs(UnmanagedType.SafeArray)> Byte()
    ''' <summary>
    ''' Backs VBNET_STRING_SUBTRACT_BSTR, taking two BSTR pointers.
    ''' </summary>
    Declare Function C_SUBTRACT_BYTE_BSTR Lib "pp_optimize.dll" (ByVal STRING1_PTR As System.IntPtr, ByVal STRING2_PTR As System.IntPtr) As <MarshalAs(UnmanagedType.SafeArray)> Byte()
#End Region
End Module
