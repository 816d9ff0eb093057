/*
 * Drives a serial device through the Win32 comm API and turns its byte stream into readings. The
 * constructor allocates unmanaged blocks that the native calls write into, and Dispose frees them
 * after closing the port. Setup_Port applies line settings, flow control and timeouts to an open
 * handle, Port_Read pulls one byte per call, and decode feeds each byte into a state machine that
 * fills the public reading fields. Listeners hear about loading, unloading, readings and graph
 * data through synchronized Raise methods, and Shutdown_Port waits for IsConnected to drop before
 * raising the unload event.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Threading;

namespace GALROBEX
{
    /// <summary>
    /// Matches the Win32 DCB layout field for field, so a pointer to it can go straight to
    /// GetCommState and SetCommState; Flags packs the DCB bit fields into one word.
    /// </summary>
    [StructLayout(LayoutKind.Sequential)]
    internal struct DCB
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
    /// Same layout as the Win32 COMMTIMEOUTS record; all values are milliseconds.
    /// </summary>
    [StructLayout(LayoutKind.Sequential)]
    internal struct COMMTIMEOUTS
    {
        public uint ReadIntervalTimeout;
        public uint ReadTotalTimeoutMultiplier;
        public uint ReadTotalTimeoutConstant;
        public uint WriteTotalTimeoutMultiplier;
        public uint WriteTotalTimeoutConstant;
    }

    public unsafe partial class SPOComm
    {
        /// <summary>
        /// Function codes for EscapeCommFunction that raise or drop the RTS and DTR lines.
        /// </summary>
        private const uint SETRTS = 3;
        private const uint CLRRTS = 4;
        private const uint SETDTR = 5;
        private const uint CLRDTR = 6;

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern int ReadFile(void* hFile, void* lpBuffer, uint nNumberOfBytesToRead, uint* lpNumberOfBytesRead, void* lpOverlapped);

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern int WriteFile(void* hFile, void* lpBuffer, uint nNumberOfBytesToWrite, uint* lpNumberOfBytesWritten, void* lpOverlapped);

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern int SetupComm(void* hFile, uint dwInQueue, uint dwOutQueue);

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern int GetCommState(void* hFile, DCB* lpDCB);

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern int SetCommState(void* hFile, DCB* lpDCB);

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern int GetCommTimeouts(void* hFile, COMMTIMEOUTS* lpCommTimeouts);

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern int SetCommTimeouts(void* hFile, COMMTIMEOUTS* lpCommTimeouts);

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern int EscapeCommFunction(void* hFile, uint dwFunc);

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern int CloseHandle(void* hObject);

        public delegate void SPOO2Handler(SPOComm sender, short SPO, short PP, byte Status);
        public delegate void SPOO2GraphHandler(SPOComm sender, byte[] data);
        public delegate void SPOO2LoadedHandler();
        public delegate void SPOO2UnLoadedHandler();

        private Thread WorkThread;
        private sbyte* ComBuffer;
        private int port;
        private sbyte* Com_name;
        private void* hPort;
        private int Bytes_Transferred;
        private int Write_Com;
        private int Read_Com;
        private uint* Bytes_Written;
        private uint* Bytes_Read;
        private int default_BaudRate;
        private int default_Parity;
        private int default_ByteSize;
        private int default_StopBits;
        private DCB* dcb;
        private COMMTIMEOUTS* CommTimeouts;
        private int Port_Ready;
        /// <summary>
        /// Decoder state: 0 to 6 while inside a frame, 100 while idle and waiting for a sync byte.
        /// </summary>
        private byte i;
        private byte address;
        private byte msrate;
        private int CommCount;
        private bool SendSync;
        private byte GraphPos;

        /// <summary>
        /// Last values written by decode; a new frame overwrites them in place, so a reader may see
        /// a mix of old and new fields.
        /// </summary>
        public byte beep;
        public byte pleth;
        public byte bargrph;
        public short o2;
        public short o2r;
        public short hr;
        public byte slev;
        public byte flags;
        /// <summary>
        /// Five-byte revision text built by decode: digit, '.', two more bytes, then a zero
        /// terminator.
        /// </summary>
        public byte[] rev;
        public byte[] Graph;
        public byte Status;
        public bool IsConnected;

        public event SPOO2LoadedHandler SPOO2Loaded;
        public event SPOO2UnLoadedHandler SPOO2UnLoaded;
        public event SPOO2Handler SPOO2;
        public event SPOO2GraphHandler SPOO2GRAPH;

        public SPOComm()
        {
            // Native calls write into these blocks, so they live in unmanaged memory that the
            // collector does not move.
            ComBuffer = (sbyte*)Marshal.AllocHGlobal(257);
            Com_name = (sbyte*)Marshal.AllocHGlobal(15);
            Bytes_Read = (uint*)Marshal.AllocHGlobal(4);
            Bytes_Written = (uint*)Marshal.AllocHGlobal(4);
            dcb = (DCB*)Marshal.AllocHGlobal(sizeof(DCB));
            CommTimeouts = (COMMTIMEOUTS*)Marshal.AllocHGlobal(sizeof(COMMTIMEOUTS));
            hPort = null;
            rev = new byte[5];
            // Starts the decoder idle, so bytes before the first sync byte are ignored.
            i = 100;
        }

        public void Dispose()
        {
            // The port is closed before the blocks are freed. Each pointer is nulled after
            // freeing, so a second Dispose does nothing more.
            Shutdown_Port();
            if (ComBuffer != null)
            {
                Marshal.FreeHGlobal((IntPtr)ComBuffer);
                ComBuffer = null;
            }
            if (Com_name != null)
            {
                Marshal.FreeHGlobal((IntPtr)Com_name);
                Com_name = null;
            }
            if (Bytes_Read != null)
            {
                Marshal.FreeHGlobal((IntPtr)Bytes_Read);
                Bytes_Read = null;
            }
            if (Bytes_Written != null)
            {
                Marshal.FreeHGlobal((IntPtr)Bytes_Written);
                Bytes_Written = null;
            }
            if (dcb != null)
            {
                Marshal.FreeHGlobal((IntPtr)dcb);
                dcb = null;
            }
            if (CommTimeouts != null)
            {
                Marshal.FreeHGlobal((IntPtr)CommTimeouts);
                CommTimeouts = null;
            }
            if (rev != null)
            {
                rev = null;
            }
            if (Graph != null)
            {
                Graph = null;
            }
        }

        public byte[] Port_Read()
        {
            Bytes_Transferred = 0;
            // Asks for one byte; with the timeouts from Setup_Port the call returns after about 10
            // * 1 + 50 = 60 ms if nothing arrives.
            Read_Com = ReadFile(hPort, ComBuffer, 1u, Bytes_Read, null);
            Bytes_Transferred = (int)*Bytes_Read;
            // A timed-out read leaves the count at 0, and the caller gets null instead of an empty
            // array.
            if (Bytes_Transferred < 1)
            {
                return null;
            }
            byte[] data = new byte[Bytes_Transferred];
            for (int n = 0; n < Bytes_Transferred; n++)
            {
                // The cast keeps the bit pattern, so sbyte -1 becomes 255 and the high bit that
                // decode checks survives.
                data[n] = (byte)ComBuffer[n];
            }
            return data;
        }

        public uint Port_Write(sbyte* WBuffer, byte Num)
        {
            if (Num > 0)
            {
                // With Num of 0 no write happens, and the count from the previous write is
                // returned.
                Write_Com = WriteFile(hPort, WBuffer, Num, Bytes_Written, null);
            }
            return *Bytes_Written;
        }

        private void Setup_Port()
        {
            // Each call overwrites Port_Ready, so afterwards it holds only the SetCommTimeouts
            // result.
            Port_Ready = SetupComm(hPort, 256u, 256u);
            Port_Ready = GetCommState(hPort, dcb);
            // Records the port's earlier settings before they are overridden below.
            default_BaudRate = (int)dcb->BaudRate;
            default_Parity = dcb->Parity;
            default_ByteSize = dcb->ByteSize;
            default_StopBits = dcb->StopBits;

            // 4800 baud, 8 data bits, no parity (0) and one stop bit (0 in the DCB encoding).
            dcb->BaudRate = 4800;
            dcb->Parity = 0;
            dcb->ByteSize = 8;
            dcb->StopBits = 0;
            dcb->XoffChar = 19;
            dcb->XoffLim = 512;
            dcb->XonChar = 17;
            dcb->XonLim = 2048;
            // fAbortOnError off
            dcb->Flags &= ~0x4000u;
            // fOutxCtsFlow and fOutxDsrFlow on
            dcb->Flags |= 0x4u;
            dcb->Flags |= 0x8u;
            // fDtrControl = enable
            dcb->Flags = (dcb->Flags & ~0x30u) | 0x10u;
            // fRtsControl = enable
            dcb->Flags = (dcb->Flags & ~0x3000u) | 0x1000u;
            Port_Ready = SetCommState(hPort, dcb);

            Port_Ready = GetCommTimeouts(hPort, CommTimeouts);
            // Read timeout is 10 ms per requested byte plus 50 ms, and a gap of more than 50 ms
            // between bytes also ends a read; writes use the same per-byte formula.
            CommTimeouts->ReadIntervalTimeout = 50;
            CommTimeouts->ReadTotalTimeoutConstant = 50;
            CommTimeouts->ReadTotalTimeoutMultiplier = 10;
            CommTimeouts->WriteTotalTimeoutConstant = 50;
            CommTimeouts->WriteTotalTimeoutMultiplier = 10;
            Port_Ready = SetCommTimeouts(hPort, CommTimeouts);

            // Drops and then raises RTS and DTR, so both lines end asserted once setup is done.
            EscapeCommFunction(hPort, CLRRTS);
            EscapeCommFunction(hPort, CLRDTR);
            EscapeCommFunction(hPort, SETRTS);
            EscapeCommFunction(hPort, SETDTR);
        }

        public void Shutdown_Port()
        {
            if (hPort != null)
            {
                CloseHandle(hPort);
                hPort = null;
                // Nothing in this loop clears IsConnected, so it returns only after another thread
                // sets it to false; it blocks for as long as the flag stays true.
                while (IsConnected)
                {
                    Thread.Sleep(10);
                }
                RaiseSPOO2UnLoaded();
            }
        }

        public void decode(byte data)
        {
            // Any byte with bit 7 set restarts the frame from any state. Payload bytes are
            // therefore 0 to 127.
            if ((data & 128) != 0)
            {
                i = 0;
            }
            switch (i)
            {
                case 0:
                    // Bit 6 on the sync byte marks a revision frame (states 4 to 6) instead of a
                    // reading frame.
                    if ((data & 64) != 0)
                    {
                        i = 4;
                    }
                    else
                    {
                        beep = (byte)(data & 1);
                        // Bits 1 to 3 give an even address from 0 to 14 that picks which field the
                        // fourth byte fills.
                        address = (byte)(data & 14);
                        i = 1;
                    }
                    CommCount = 0;
                    break;
                case 1:
                    pleth = data;
                    i = 2;
                    break;
                case 2:
                    bargrph = (byte)(data & 15);
                    // Keeps bit 6 as 0 or 64; it serves as the high bit of the heart-rate byte in
                    // state 3.
                    msrate = (byte)(data & 64);
                    i = 3;
                    break;
                case 3:
                    switch (address)
                    {
                        case 0:
                            // 127 means no value and is stored as 0.
                            if (data != 127)
                            {
                                o2 = data;
                            }
                            else
                            {
                                o2 = 0;
                            }
                            break;
                        case 2:
                            hr = data;
                            if (msrate != 0)
                            {
                                // For example, data 32 with msrate set gives 160. Data 127 with
                                // msrate set gives 255, which is then treated as no value and
                                // stored as 0.
                                hr = (short)(hr | 128);
                            }
                            if (hr == 255)
                            {
                                hr = 0;
                            }
                            break;
                        case 4:
                            slev = data;
                            break;
                        case 6:
                            flags = data;
                            break;
                        case 8:
                            // A zero byte leaves the previous o2r in place.
                            if (data != 0)
                            {
                                o2r = data;
                            }
                            break;
                    }
                    i = 100;
                    break;
                case 4:
                    rev[0] = data;
                    // 46 is the ASCII '.' between the first and later revision bytes.
                    rev[1] = 46;
                    i = 5;
                    break;
                case 5:
                    rev[2] = data;
                    i = 6;
                    break;
                case 6:
                    rev[3] = data;
                    rev[4] = 0;
                    i = 100;
                    break;
            }
        }

        /// <summary>
        /// Synchronized locks this instance, so handlers raised from different threads never run at
        /// the same time. Copying the delegate first keeps a concurrent unsubscribe from nulling it
        /// between the check and the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        protected void RaiseSPOO2Loaded()
        {
            SPOO2LoadedHandler handler = SPOO2Loaded;
            if (handler != null)
            {
                handler();
            }
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        protected void RaiseSPOO2UnLoaded()
        {
            SPOO2UnLoadedHandler handler = SPOO2UnLoaded;
            if (handler != null)
            {
                handler();
            }
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        protected void RaiseSPOO2(SPOComm sender, short spo, short pp, byte status)
        {
            SPOO2Handler handler = SPOO2;
            if (handler != null)
            {
                handler(sender, spo, pp, status);
            }
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        protected void RaiseSPOO2GRAPH(SPOComm sender, byte[] data)
        {
            SPOO2GraphHandler handler = SPOO2GRAPH;
            if (handler != null)
            {
                handler(sender, data);
            }
        }
    }
}
