using System;
using System.Runtime.InteropServices;

namespace GALROBEX
{
	/// <summary>
	/// Field order and widths mirror the Win32 DCB structure and must not change. Packed bitfields
	/// such as binary mode, flow control and DTR/RTS control all live in Flags.
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	internal struct _DCB
	{
		public uint DCBlength;
		public uint BaudRate;
		public uint Flags;
		// BPComm and GLComm work on the same bits as a signed int under this name.
		public int flags { get { return (int)Flags; } set { Flags = (uint)value; } }
		public ushort wReserved;
		public ushort XonLim;
		public ushort XoffLim;
		public byte ByteSize;
		public byte Parity;
		public byte StopBits;
		public sbyte XonChar;
		public sbyte XoffChar;
		public sbyte ErrorChar;
		public sbyte EofChar;
		public sbyte EvtChar;
		public ushort wReserved1;
	}

	/// <summary>
	/// Mirrors Win32 COMMTIMEOUTS; every value is in milliseconds.
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	internal struct _COMMTIMEOUTS
	{
		public uint ReadIntervalTimeout;
		public uint ReadTotalTimeoutMultiplier;
		public uint ReadTotalTimeoutConstant;
		public uint WriteTotalTimeoutMultiplier;
		public uint WriteTotalTimeoutConstant;
	}

	/// <summary>
	/// Each kernel32 call returns nonzero on success and zero on failure.
	/// </summary>
	internal static unsafe class Module
	{
		[DllImport("kernel32.dll", SetLastError = true)]
		public static extern int SetupComm(void* hFile, uint dwInQueue, uint dwOutQueue);

		[DllImport("kernel32.dll", SetLastError = true)]
		public static extern int GetCommState(void* hFile, _DCB* lpDCB);

		[DllImport("kernel32.dll", SetLastError = true)]
		public static extern int SetCommState(void* hFile, _DCB* lpDCB);

		[DllImport("kernel32.dll", SetLastError = true)]
		public static extern int GetCommTimeouts(void* hFile, _COMMTIMEOUTS* lpCommTimeouts);

		[DllImport("kernel32.dll", SetLastError = true)]
		public static extern int SetCommTimeouts(void* hFile, _COMMTIMEOUTS* lpCommTimeouts);

		[DllImport("kernel32.dll", SetLastError = true)]
		public static extern int EscapeCommFunction(void* hFile, uint dwFunc);

		[DllImport("kernel32.dll", SetLastError = true)]
		public static extern int WriteFile(void* hFile, void* lpBuffer, uint nNumberOfBytesToWrite, uint* lpNumberOfBytesWritten, void* lpOverlapped);

		[DllImport("kernel32.dll", SetLastError = true)]
		public static extern int ReadFile(void* hFile, void* lpBuffer, uint nNumberOfBytesToRead, uint* lpNumberOfBytesRead, void* lpOverlapped);

		[DllImport("kernel32.dll", SetLastError = true)]
		public static extern int CloseHandle(void* hObject);

		// The buffers BPComm and GLComm hand to the Win32 calls: plain unmanaged memory, as SPOComm
		// takes it (MSVCR100D exports no "new" or "delete").
		public static void* @new(uint cb) { return (void*)Marshal.AllocHGlobal((int)cb); }

		public static void delete(void* p) { Marshal.FreeHGlobal((IntPtr)p); }

		/// <summary>
		/// Opens serial port n ("\\.\COMn", the form that also reaches ports above 9) for
		/// reading and writing, writing the name into the 15-byte buffer given. Returns null when
		/// the port can't be opened.
		/// </summary>
		public static void* OpenCom(int port, sbyte* name)
		{
			byte[] text = System.Text.Encoding.ASCII.GetBytes("\\\\.\\COM" + port + "\0");
			Marshal.Copy(text, 0, (IntPtr)name, text.Length);
			// GENERIC_READ | GENERIC_WRITE, not shared, OPEN_EXISTING.
			void* handle = global::Module.CreateFileA(name, 0xC0000000, 0, null, 3, 0, null);
			return handle == (void*)-1 ? null : handle;
		}

		/// <summary>
		/// Reads the error code the runtime saved right after the last call marked SetLastError. A
		/// separate kernel32 GetLastError import could see a later error instead.
		/// </summary>
		public static uint GetLastError()
		{
			return (uint)Marshal.GetLastWin32Error();
		}
	}
}
