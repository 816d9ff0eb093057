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
