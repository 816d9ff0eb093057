/*
 * Declares native entry points for managed code to call. They cover the Windows serial-port API in
 * KERNEL32, C runtime allocation, copy and C++ exception helpers, and the calls exported by
 * MT232H_D2XX.DLL. A serial port is opened with CreateFileA, configured through the comm state,
 * timeout and queue calls, used with ReadFile, WriteFile and EscapeCommFunction, and released with
 * CloseHandle. The MT232H calls all take a one-byte handler index. Every member is static extern
 * with SuppressUnmanagedCodeSecurity, so each call skips the runtime's per-call security stack
 * walk. Members taking pointers need an unsafe context with pinned or stack memory.
 */
using System.Windows.Forms;
using GALROBEX;

class Module
{
    /// <summary>
    /// The file name is an ANSI, null-terminated sbyte string. On failure the call returns
    /// INVALID_HANDLE_VALUE (pointer value -1), not null, so callers must test for -1 and then read
    /// GetLastError for the reason.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("KERNEL32.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall, EntryPoint = "CreateFileA")]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static void* CreateFileA(sbyte* fileName, uint desiredAccess, uint shareMode, _SECURITY_ATTRIBUTES* securityAttributes, uint creationDisposition, uint flagsAndAttributes, void* templateFile);

    /// <summary>
    /// The @ prefix lets the C# keyword new serve as the method name. A block from it has to be
    /// released with delete from the same runtime DLL, not with a managed free or another heap.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("MSVCR100D.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static void* @new(uint cb);
    
    /// <summary>
    /// Returns nonzero on success. Each handle from CreateFileA should be closed exactly once;
    /// closing it twice or using it afterwards is invalid.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("KERNEL32.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static int CloseHandle(void* handle);

    [System.Runtime.InteropServices.DllImport("MSVCR100D.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static void delete(void* p);

    /// <summary>
    /// Returns nonzero on success. With comm timeouts set, a call can succeed while
    /// numberOfBytesRead holds fewer bytes than requested, even 0, so callers must check that
    /// count. Passing a null overlapped makes the call synchronous.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("KERNEL32.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static int ReadFile(void* file, void* buffer, uint numberOfBytesToRead, uint* numberOfBytesRead, _OVERLAPPED* overlapped);

    /// <summary>
    /// Returns nonzero on success. numberOfBytesWritten receives the count actually sent, which can
    /// fall short of numberOfBytesToWrite when a write timeout expires.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("KERNEL32.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static int WriteFile(void* file, void* buffer, uint numberOfBytesToWrite, uint* numberOfBytesWritten, _OVERLAPPED* overlapped);

    /// <summary>
    /// The function argument is one of the Windows escape codes, such as setting or clearing the
    /// DTR or RTS lines. A zero return means failure.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("KERNEL32.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static int EscapeCommFunction(void* file, uint function);

    /// <summary>
    /// The values in timeouts decide how long later ReadFile and WriteFile calls on this handle
    /// block before returning a partial count.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("KERNEL32.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static int SetCommTimeouts(void* file, _COMMTIMEOUTS* timeouts);

    /// <summary>
    /// Fills timeouts with the handle's current values. Reading them first and changing only the
    /// needed fields before SetCommTimeouts keeps the rest.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("KERNEL32.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static int GetCommTimeouts(void* file, _COMMTIMEOUTS* timeouts);

    /// <summary>
    /// Applies baud rate, framing and flow control from the DCB. Its DCBlength field must hold the
    /// struct size, and a zero return means the settings were rejected.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("KERNEL32.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static int SetCommState(void* file, _DCB* dcb);

    /// <summary>
    /// Returns the calling thread's last Win32 error code. It is only meaningful right after a
    /// failing call, before anything else can overwrite it.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("KERNEL32.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern static uint GetLastError();

    /// <summary>
    /// Fills dcb with the port's current settings. It is the usual first half of a
    /// read-modify-write with SetCommState.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("KERNEL32.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static int GetCommState(void* file, _DCB* dcb);

    /// <summary>
    /// Sizes the driver's input and output queues in bytes. The driver may treat the sizes only as
    /// recommendations.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("KERNEL32.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static int SetupComm(void* file, uint inQueue, uint outQueue);
        
    /// <summary>
    /// Copies size bytes from src to dst and returns dst. The two ranges must not overlap, and both
    /// must be valid for size bytes.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("MSVCR100D.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static void* memcpy(void* dst, void* src, uint size);

    /// <summary>
    /// These C++ exception-handling helpers come from MSVCRT, a different runtime DLL than the
    /// MSVCR100D one used for new, delete and memcpy.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("MSVCRT.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static void __CxxUnregisterExceptionObject(void* pExcept, int FrameFlag);

    [System.Runtime.InteropServices.DllImport("MSVCRT.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static int __CxxRegisterExceptionObject(void* pExcept, void* pFrameInfo);

    [System.Runtime.InteropServices.DllImport("MSVCRT.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern static int __CxxQueryExceptionSize();

    [System.Runtime.InteropServices.DllImport("MSVCRT.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static int __CxxDetectRethrow(void* pExcept);

    [System.Runtime.InteropServices.DllImport("MSVCRT.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern unsafe static int __CxxExceptionFilter(void* pExcept, void* pTypeInfo, int AdjectiveFlags, void* pCatchBlock);

    /// <summary>
    /// This call and the rest of the MT232H_D2XX.DLL declarations use Cdecl to match that DLL's
    /// exports, and take the handler index as a single byte by value.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("MT232H_D2XX.DLL", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern static uint InitHandler(byte siau8HandlerIndex);

    [System.Runtime.InteropServices.DllImport("MT232H_D2XX.DLL", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern static uint ResetHandler(byte siau8HandlerIndex);

    [System.Runtime.InteropServices.DllImport("MT232H_D2XX.DLL", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern static int da(byte siau8HandlerIndex);

    [System.Runtime.InteropServices.DllImport("MT232H_D2XX.DLL", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern static uint DoneVPB(byte siau8HandlerIndex);

    [System.Runtime.InteropServices.DllImport("MT232H_D2XX.DLL", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern static uint StopHandler(byte siau8HandlerIndex);

    [System.Runtime.InteropServices.DllImport("MT232H_D2XX.DLL", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public unsafe extern static int db(byte siau8HandlerIndex, int* siao32ActiveLane, byte siau8DisableTristate);

    [System.Runtime.InteropServices.DllImport("MT232H_D2XX.DLL", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern static int dc(byte siau8HandlerIndex);

    /// <summary>
    /// Unlike the other MT232H calls, the handler index is passed by pointer, so the native side
    /// can write it. The file name is an ANSI, null-terminated string.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("MT232H_D2XX.DLL", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public unsafe extern static uint InitVPB(byte* siau8HandlerIndex, sbyte* siaau8VPBFileName);

    [System.Runtime.InteropServices.DllImport("MT232H_D2XX.DLL", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public unsafe extern static int dd(byte siau8HandlerIndex, int* siao32IsReady, byte* siao8VPBContainsSync, int* siao32CurrentFrameNumber, int* siao32CurrentTriggerNumber, sbyte* siao8FreeStatusForDebugging);

    /// <summary>
    /// Reports four flags through byte pointers. Each pointer must reference writable memory for
    /// the duration of the call.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("MT232H_D2XX.DLL", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public unsafe extern static int HasConfigChanged(byte siau8HandlerIndex, byte* bVpbHasChanged, byte* bSetAssignmentHasChanged, byte* bSetTrackModeHasChanged, byte* bSetEventCounterRequested);
        
    /// <summary>
    /// Sends a null-terminated ANSI string to an attached debugger or debug-output viewer. Without
    /// one attached, nothing is shown.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("kernel32.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public unsafe extern static void OutputDebugStringA(sbyte* lpOutputString);

    [System.Runtime.InteropServices.DllImport("MT232H_D2XX.DLL", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public unsafe extern static sbyte de(byte siau8HandlerIndex, int siao32Timeout, short* siao16Date, byte* siao8Values);

    /// <summary>
    /// Takes the trigger value as a plain byte and returns a signed byte, so a result can be
    /// negative.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("MT232H_D2XX.DLL", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public extern static sbyte NextValue(byte siau8HandlerIndex, byte u8TriggerValue);

    [System.Runtime.InteropServices.DllImport("MT232H_D2XX.DLL", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public unsafe extern static sbyte df(byte siau8HandlerIndex, int siao32Timeout, short* siao16Date, byte* siao8Values, tSync* siao8SyncLane);

    [System.Runtime.InteropServices.DllImport("MT232H_D2XX.DLL", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public unsafe extern static int dg(byte siau8HandlerIndex, tSetArray* pSetArray, byte siau8MaxNrOfSets);

    [System.Runtime.InteropServices.DllImport("MT232H_D2XX.DLL", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl)]
    [System.Security.SuppressUnmanagedCodeSecurity]
    public unsafe extern static sbyte dh(byte siau8HandlerIndex, int siau32Timeout, short* siau16Date);
}
