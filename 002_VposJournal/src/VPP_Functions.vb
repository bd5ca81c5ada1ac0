Imports System.Runtime.InteropServices

''' <summary>
''' Entry points of the programming module VPOSPROG.DLL. Buffers are IntPtr that VppWrapper
''' allocates and reads; numbers are passed by value.
''' </summary>
Module VPP_Functions

    ''' <summary>
    ''' The DLL is resolved when one of these functions is first called. A missing DLL or entry
    ''' point throws DllNotFoundException or EntryPointNotFoundException at that call, not at
    ''' startup.
    ''' </summary>
    Declare Ansi Function ProgModuleInit Lib "VPOSPROG.DLL" (ByVal Size As Integer, ByVal HwType As Integer, ByVal LangId As Integer) As Integer
    Declare Ansi Function ProgModuleReInit Lib "VPOSPROG.DLL" (ByVal BreakIfRadonFail As Integer) As Integer
    ''' <summary>
    ''' Ansi marshalling affects only string and char parameters, and every pointer here is an
    ''' IntPtr. The caller must therefore put the file name into unmanaged memory, keep it valid
    ''' through the call and free it afterwards.
    ''' </summary>
    Declare Ansi Function MemLoadFromFileResult Lib "VPOSPROG.DLL" (ByVal FileName As IntPtr) As Integer
    ''' <summary>
    ''' Each Buffer is paired with a BufferLen. The block passed must really hold at least that many
    ''' bytes, because the DLL sees only the pointer and the number.
    ''' </summary>
    Declare Ansi Function GetDrvVersionStr Lib "VPOSPROG.DLL" (ByVal Buffer As IntPtr, ByVal BufferLen As Integer) As Integer

    ''' <summary>
    ''' Only TableEnter and GetTableInfoName take a table number; none of the other Table calls
    ''' takes a table argument.
    ''' </summary>
    Declare Ansi Function TableEnter Lib "VPOSPROG.DLL" (ByVal TableNo As Integer) As Integer
    Declare Ansi Function TableExit Lib "VPOSPROG.DLL" () As Integer
    Declare Ansi Function TableFindRecResult Lib "VPOSPROG.DLL" (ByVal PlaneNo As Integer, ByVal SeekKey As IntPtr, ByVal SeekLen As Integer, ByVal FindMode As Integer) As Integer
    ''' <summary>
    ''' Pointers with no length beside them, such as UsedRecs, each need their own unmanaged block,
    ''' which the caller reads after the call.
    ''' </summary>
    Declare Ansi Function TableGetPlaneProperties Lib "VPOSPROG.DLL" (ByVal PlaneNo As Integer, ByVal UsedRecs As IntPtr) As Integer
    Declare Ansi Function TableGetRecordProperties Lib "VPOSPROG.DLL" (ByVal PlaneNo As Integer, ByVal SeekKey As IntPtr, ByVal MaxFlds As IntPtr) As Integer
    Declare Ansi Function TableGetProperties2 Lib "VPOSPROG.DLL" (ByVal RecLen As IntPtr, ByVal MaxRecs As IntPtr, ByVal Offset As IntPtr, ByVal SeekLen As IntPtr, ByVal Type2 As IntPtr, ByVal MaxFlds As IntPtr, ByVal TotalLen As IntPtr, ByVal Key As IntPtr) As Integer
    Declare Ansi Function TableGetFieldProperties Lib "VPOSPROG.DLL" (ByVal PlaneNo As Integer, ByVal SeekKey As IntPtr, ByVal FieldNo As Integer, ByVal FldNum As IntPtr, ByVal FldType As IntPtr, ByVal Key As IntPtr) As Integer
    ''' <summary>
    ''' DataLen is a separate pointer from BufferLen, so the buffer's capacity and the length the
    ''' call reports are two different values.
    ''' </summary>
    Declare Ansi Function TableGetData2 Lib "VPOSPROG.DLL" (ByVal PlaneNo As Integer, ByVal SeekKey As IntPtr, ByVal FieldNo As Integer, ByVal Buffer As IntPtr, ByVal BufferLen As Integer, ByVal DataLen As IntPtr) As Integer
    Declare Ansi Function TableGetUniformatData2 Lib "VPOSPROG.DLL" (ByVal PlaneNo As Integer, ByVal SeekKey As IntPtr, ByVal FieldNo As Integer, ByVal Buffer As IntPtr, ByVal BufferLen As Integer, ByVal DataLen As IntPtr) As Integer
    Declare Ansi Function GetTableInfoName Lib "VPOSPROG.DLL" (ByVal TableNo As Integer, ByVal LangId As Integer, ByVal Buffer As IntPtr, ByVal BufferLen As Integer) As Integer

    Declare Ansi Function GetProgIdCount Lib "VPOSPROG.DLL" () As Integer
    ''' <summary>
    ''' FormDestroy and the other Form calls take a FormId as an Integer, the type FormCreate
    ''' returns.
    ''' </summary>
    Declare Ansi Function FormCreate Lib "VPOSPROG.DLL" (ByVal ProgId As Integer, ByVal PlaneNo As Integer, ByVal FormType As Integer, ByVal CreateMode As Integer) As Integer
    Declare Ansi Function FormDestroy Lib "VPOSPROG.DLL" (ByVal FormId As Integer) As Integer
    Declare Ansi Function FormGetProperties Lib "VPOSPROG.DLL" (ByVal FormId As Integer, ByVal UsedRecs As IntPtr, ByVal MaxRecs As IntPtr, ByVal MaxFlds As IntPtr, ByVal DataBuffLen As IntPtr, ByVal IniKeyLen As IntPtr, ByVal Buffer As IntPtr, ByVal BufferLen As Integer) As Integer
    Declare Ansi Function FormGetFieldProperties Lib "VPOSPROG.DLL" (ByVal FormId As Integer, ByVal FieldNo As Integer, ByVal NoOfCols As IntPtr, ByVal IniKeyLen As IntPtr, ByVal DataType As IntPtr, ByVal DataLen As IntPtr, ByVal MinValue As IntPtr, ByVal MaxValue As IntPtr, ByVal Buffer As IntPtr, ByVal BufferLen As Integer) As Integer
    ''' <summary>
    ''' Here MaxFlds is passed by value, while TableGetRecordProperties takes MaxFlds as a pointer.
    ''' </summary>
    Declare Ansi Function FormFindRecResult Lib "VPOSPROG.DLL" (ByVal FormId As Integer, ByVal SeekKey As IntPtr, ByVal MaxFlds As Integer, ByVal Layer As Integer) As Integer
    ''' <summary>
    ''' Two buffers, each with its own length, so both blocks must be allocated before the call.
    ''' </summary>
    Declare Ansi Function FormGetDataResult Lib "VPOSPROG.DLL" (ByVal FormId As Integer, ByVal SeekKey As IntPtr, ByVal FieldNo As Integer, ByVal Buffer As IntPtr, ByVal BufferLen As Integer, ByVal Buffer2 As IntPtr, ByVal BufferLen2 As Integer) As Integer

End Module
