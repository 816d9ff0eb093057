/*
 * Drives a serial device through a Win32 port handle by sending short ASCII commands that begin
 * with "DM" and reading raw bytes back. The constructor allocates native blocks for the receive
 * buffer, the byte counters, a DCB and a timeouts record. Setup_Port fixes the line at 9600 baud
 * 8N1. Dispose calls Shutdown_Port, which closes the handle and joins WorkThread, before it frees
 * those blocks. OpenDevice either sends a command or starts WorkThread on CallBackOpen. Every
 * command method holds one mutex shared by all GLComm objects while it writes, and the events lock
 * on the instance whenever they are added to, removed from or raised.
 */
namespace GALROBEX {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Threading;

    public partial class GLComm : IDisposable {
        /// <summary>
        /// OpenDevice(false) sets this to the thread running CallBackOpen, and Shutdown_Port joins
        /// it.
        /// </summary>
        private Thread WorkThread;
        /// <summary>
        /// A 2049-byte native block. Setup_Port asks for 2048-byte driver queues, while Port_Read
        /// requests at most 255 bytes per call.
        /// </summary>
        private unsafe sbyte* ComBuffer;
        private int port;
        private unsafe sbyte* Com_name;
        private unsafe void* hPort;
        private int Bytes_Transferred;
        private int Write_Com;
        private int Read_Com;
        private unsafe uint* Bytes_Written;
        private unsafe uint* Bytes_Read;
        private int default_BaudRate;
        private int default_Parity;
        private int default_ByteSize;
        private int default_StopBits;
        private unsafe _DCB* dcb;
        private unsafe _COMMTIMEOUTS* CommTimeouts;
        private int Port_Ready;
        private bool disposed;
        /// <summary>
        /// Static and created inline, so all GLComm objects share this one mutex. It is separate
        /// from BPComm's mutex, so the two classes do not block each other.
        /// </summary>
        private static Mutex mut = new Mutex();
        public bool IsConnected;
        public bool IsOnLine;
        public string SN;
        private short DataAmount;
        private short Row_Num;
        private ArrayList Values;
        private string gUnits;
        private string lSN;
        private __Delegate_GLLoaded onGLLoaded;
        private __Delegate_GLUnLoaded onGLUnLoaded;
        private __Delegate_GLReceived onGLReceived;
        private __Delegate_GLOnLine onGLOnLine;
        private __Delegate_GLOffLine onGLOffLine;

        /// <summary>
        /// Allocates the blocks that Dispose frees. It starts with no open handle, IsOnLine false
        /// and an empty Values list.
        /// </summary>
        public unsafe GLComm() {
            this.onGLLoaded = null;
            this.onGLUnLoaded = null;
            this.onGLReceived = null;
            this.onGLOnLine = null;
            this.onGLOffLine = null;
            unsafe {
                void* memory;
                void* nameMemory;
                memory = (void*)Module.@new(0x801);
                this.ComBuffer = (sbyte*)memory;
                nameMemory = (void*)Module.@new(15);
                this.Com_name = (sbyte*)nameMemory;
                memory = (void*)Module.@new(4);
                this.Bytes_Read = (uint*)memory;
                memory = (void*)Module.@new(4);
                this.Bytes_Written = (uint*)memory;
                memory = (void*)Module.@new(0x1c);
                this.dcb = (_DCB*)memory;
                memory = (void*)Module.@new(20);
                this.CommTimeouts = (_COMMTIMEOUTS*)memory;
                this.hPort = null;
                this.IsOnLine = false;
                this.DataAmount = 0;
                this.Values = new ArrayList();
                this.SN = "";
            }
        }

        /// <summary>
        /// Pointers are not set to null after delete, so only the disposed flag stops a second call
        /// from freeing them again. Shutdown_Port runs first so the worker has ended before
        /// ComBuffer is released.
        /// </summary>
        private unsafe void Dispose([MarshalAs(UnmanagedType.U1)] bool disposing) {
            if (!this.disposed) {
                this.Shutdown_Port();
                Module.delete((void*)this.ComBuffer);
                Module.delete((void*)this.Com_name);
                Module.delete((void*)this.Bytes_Read);
                Module.delete((void*)this.Bytes_Written);
                Module.delete((void*)this.dcb);
                Module.delete((void*)this.CommTimeouts);
            }
            this.disposed = true;
        }

        public virtual void Dispose() {
            this.Dispose(true);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Makes one read of up to 255 bytes into ComBuffer and returns a managed copy, or null
        /// when no bytes arrived within the read timeouts. Unlike the command methods, it does not
        /// take mut itself.
        /// </summary>
        private unsafe byte[] Port_Read() {
            int index;
            byte[] result;
            byte[] data = null;
            this.Bytes_Transferred = 0;
            this.Read_Com = Module.ReadFile(this.hPort, this.ComBuffer, 0xff, this.Bytes_Read, null);
            this.Bytes_Transferred = (int)*(this.Bytes_Read);
            if (this.Bytes_Transferred < 0) {
                result = null;
            }
            else if (this.Bytes_Transferred == 0) {
                result = null;
            }
            else {
                byte[] newData = new byte[this.Bytes_Transferred];
                newData.Initialize();
                data = newData;
                for (index = 0; index < this.Bytes_Transferred; index++) {
                    data[index] = (byte)this.ComBuffer[index];
                }
                result = data;
            }
            return result;
        }

        /// <summary>
        /// Follows the same sequence as BPComm.Setup_Port, with 2048-byte queues and the line fixed
        /// at 9600 baud, no parity, 8 data bits and one stop bit (StopBits 0). It returns 0, or the
        /// Win32 error code of the first call that fails.
        /// </summary>
        private unsafe int Setup_Port() {
            this.Port_Ready = Module.SetupComm(this.hPort, 0x800, 0x800);
            this.Port_Ready = Module.GetCommState(this.hPort, this.dcb);
            if (this.Port_Ready == 0) {
                return (int)Module.GetLastError();
            }
            this.default_BaudRate = (int)this.dcb->BaudRate;
            this.default_Parity = (int)this.dcb->Parity;
            this.default_ByteSize = (int)this.dcb->ByteSize;
            this.default_StopBits = (int)this.dcb->StopBits;
            this.dcb->BaudRate = 0x2580;
            this.dcb->Parity = 0;
            this.dcb->ByteSize = 8;
            this.dcb->StopBits = 0;
            this.dcb->XoffChar = 0x13;
            this.dcb->XoffLim = 0x200;
            this.dcb->XonChar = 0x11;
            this.dcb->XonLim = 0x800;
            // Same bit changes as in BPComm: abort-on-error and CTS/DSR output flow control turned
            // off, DTR and RTS enabled, binary mode on.
            this.dcb->flags &= -16385;
            this.dcb->flags &= -5;
            this.dcb->flags &= -9;
            this.dcb->flags = (this.dcb->flags & -49) | 16;
            this.dcb->flags = (this.dcb->flags & -12289) | 0x1000;
            this.dcb->flags |= 1;
            this.Port_Ready = Module.SetCommState(this.hPort, this.dcb);
            if (this.Port_Ready == 0) {
                return (int)Module.GetLastError();
            }
            this.Port_Ready = Module.GetCommTimeouts(this.hPort, this.CommTimeouts);
            if (this.Port_Ready == 0) {
                return (int)Module.GetLastError();
            }
            // At most 10 × 255 + 50 = 2600 ms per Port_Read. A read returns early after a 50 ms
            // gap between bytes.
            this.CommTimeouts->ReadIntervalTimeout = 50;
            this.CommTimeouts->ReadTotalTimeoutConstant = 50;
            this.CommTimeouts->ReadTotalTimeoutMultiplier = 10;
            this.CommTimeouts->WriteTotalTimeoutConstant = 50;
            this.CommTimeouts->WriteTotalTimeoutMultiplier = 10;
            this.Port_Ready = Module.SetCommTimeouts(this.hPort, this.CommTimeouts);
            if (this.Port_Ready == 0) {
                return (int)Module.GetLastError();
            }
            // Drops RTS and DTR, then raises them again, using Win32 codes CLRRTS, CLRDTR, SETRTS
            // and SETDTR.
            Module.EscapeCommFunction(this.hPort, 4);
            Module.EscapeCommFunction(this.hPort, 6);
            Module.EscapeCommFunction(this.hPort, 3);
            Module.EscapeCommFunction(this.hPort, 5);
            return 0;
        }

        /// <summary>
        /// Acts only while a handle is open, so GLUnLoaded fires once for each open port. The
        /// handle is cleared before the worker thread is joined.
        /// </summary>
        public unsafe void Shutdown_Port() {
            if (this.hPort != null) {
                Module.CloseHandle(this.hPort);
                this.hPort = null;
                // The reading thread ends within one read timeout; it must not outlive the buffers.
                this.WorkThread?.Join();
                this.raise_GLUnLoaded();
            }
        }

        /// <summary>
        /// With Activate true, it sends "DM@" under the mutex and returns. With false, it starts a
        /// new thread on CallBackOpen and stores it in WorkThread, replacing any earlier reference.
        /// </summary>
        public void OpenDevice([MarshalAs(UnmanagedType.U1)] bool Activate) {
            Thread thread = null;
            if (Activate) {
                mut.WaitOne();
                this.Port_Write("DM@");
                mut.ReleaseMutex();
                return;
            }
            thread = new Thread(new ThreadStart(this.CallBackOpen));
            this.WorkThread = thread;
            thread.Start();
        }

        /// <summary>
        /// Sends "DMT", the local time and a carriage return (0x0D), which is 3 + 17 + 1 = 21
        /// characters.
        /// </summary>
        public void SetupTime() {
            string stamp = null;
            DateTime time = DateTime.Now;
            // The '/' and ':' in this pattern are written as-is, whatever the current culture.
            // The stamp is 17 characters, with a two-digit year and a 24-hour clock.
            stamp = time.ToString("MM/dd/yy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture);
            mut.WaitOne();
            this.Port_Write($"DMT{stamp}{'\x000d'}");
            mut.ReleaseMutex();
        }

        /// <summary>
        /// Each command method holds mut only while its string is written, so commands from
        /// different threads or GLComm objects never interleave.
        /// </summary>
        public void UploadValues() {
            mut.WaitOne();
            this.Port_Write("DMP");
            mut.ReleaseMutex();
        }

        public void EraseValues() {
            mut.WaitOne();
            this.Port_Write("DMZ");
            mut.ReleaseMutex();
        }

        /// <summary>
        /// Add and remove are Synchronized on this instance, so updates to the handler list never
        /// overlap each other or a raise_ call.
        /// </summary>
        public event __Delegate_GLLoaded GLLoaded {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.onGLLoaded = (__Delegate_GLLoaded)Delegate.Combine(this.onGLLoaded, value);
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.onGLLoaded = (__Delegate_GLLoaded)Delegate.Remove(this.onGLLoaded, value);
            }
        }

        [MethodImpl(MethodImplOptions.Synchronized), SpecialName]
        protected void raise_GLLoaded() {
            if (this.onGLLoaded != null) {
                this.onGLLoaded();
            }
        }

        public event __Delegate_GLUnLoaded GLUnLoaded {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.onGLUnLoaded = (__Delegate_GLUnLoaded)Delegate.Combine(this.onGLUnLoaded, value);
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.onGLUnLoaded = (__Delegate_GLUnLoaded)Delegate.Remove(this.onGLUnLoaded, value);
            }
        }

        [MethodImpl(MethodImplOptions.Synchronized), SpecialName]
        protected void raise_GLUnLoaded() {
            if (this.onGLUnLoaded != null) {
                this.onGLUnLoaded();
            }
        }

        public event __Delegate_GLReceived GLReceived {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.onGLReceived = (__Delegate_GLReceived)Delegate.Combine(this.onGLReceived, value);
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.onGLReceived = (__Delegate_GLReceived)Delegate.Remove(this.onGLReceived, value);
            }
        }

        [MethodImpl(MethodImplOptions.Synchronized), SpecialName]
        protected void raise_GLReceived(GLComm sender, ArrayList values) {
            if (this.onGLReceived != null) {
                this.onGLReceived(sender, values);
            }
        }

        public event __Delegate_GLOnLine GLOnLine {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.onGLOnLine = (__Delegate_GLOnLine)Delegate.Combine(this.onGLOnLine, value);
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.onGLOnLine = (__Delegate_GLOnLine)Delegate.Remove(this.onGLOnLine, value);
            }
        }

        [SpecialName, MethodImpl(MethodImplOptions.Synchronized)]
        protected void raise_GLOnLine(GLComm sender) {
            if (this.onGLOnLine != null) {
                this.onGLOnLine(sender);
            }
        }

        public event __Delegate_GLOffLine GLOffLine {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.onGLOffLine = (__Delegate_GLOffLine)Delegate.Combine(this.onGLOffLine, value);
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.onGLOffLine = (__Delegate_GLOffLine)Delegate.Remove(this.onGLOffLine, value);
            }
        }

        [MethodImpl(MethodImplOptions.Synchronized), SpecialName]
        protected void raise_GLOffLine(GLComm sender) {
            if (this.onGLOffLine != null) {
                this.onGLOffLine(sender);
            }
        }

        /// <summary>
        /// Only suppresses finalization; unlike Dispose, it frees no native block and does not
        /// close the port.
        /// </summary>
        public void __dtor() {
            GC.SuppressFinalize(this);
        }

        public delegate void __Delegate_GLLoaded();

        public delegate void __Delegate_GLOffLine(GLComm sender);

        public delegate void __Delegate_GLOnLine(GLComm sender);

        public delegate void __Delegate_GLReceived(GLComm sender, ArrayList Values);

        public delegate void __Delegate_GLUnLoaded();
    }
}
