/*
 * Talks to a blood-pressure cuff over a Win32 serial port handle and turns the frames it sends
 * into public fields and events. The constructor allocates native blocks for the receive buffer,
 * the byte counters, a DCB and a timeouts record. Dispose first calls Shutdown_Port, which closes
 * the handle and joins the worker thread, and then frees those blocks. Setup_Port chooses line
 * settings from the mode given to the constructor. Port_Read and Port_Write move raw bytes while
 * holding one mutex shared by every BPComm. DecodeUP fills Systolic, Diastolic, Puls, Mean and
 * Status from a frame and raises BPReceived.
 */
namespace GALROBEX {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Threading;

    public partial class BPComm : IDisposable {
        /// <summary>
        /// Shutdown_Port joins this thread after closing the handle. It may be null, and the join
        /// allows for that.
        /// </summary>
        private Thread WorkThread;
        /// <summary>
        /// A 257-byte native block. Port_Read asks ReadFile for at most 255 bytes, so a full read
        /// always fits.
        /// </summary>
        private unsafe sbyte* ComBuffer;
        private int port;
        private unsafe sbyte* Com_name;
        private unsafe void* hPort;
        private int Bytes_Transferred;
        private int Write_Com;
        private int Read_Com;
        /// <summary>
        /// ReadFile and WriteFile fill in these four-byte native counters. Port_Write and Port_Read
        /// read them back after each call.
        /// </summary>
        private unsafe uint* Bytes_Written;
        private unsafe uint* Bytes_Read;
        /// <summary>
        /// These four hold the port settings as GetCommState found them, saved before Setup_Port
        /// overwrites the DCB.
        /// </summary>
        private int default_BaudRate;
        private int default_Parity;
        private int default_ByteSize;
        private int default_StopBits;
        /// <summary>
        /// A 28-byte block, the size of a Win32 DCB. CommTimeouts below takes 20 bytes, which is
        /// five 32-bit fields.
        /// </summary>
        private unsafe _DCB* dcb;
        private unsafe _COMMTIMEOUTS* CommTimeouts;
        /// <summary>
        /// Holds the last Win32 BOOL result in Setup_Port; zero means that call failed.
        /// </summary>
        private int Port_Ready;
        /// <summary>
        /// Setup_Port reads this to pick the stop bits. SModel starts as a copy of it, so changing
        /// SModel later does not change how the port is set up.
        /// </summary>
        private BPType mvar_Mode;
        private bool disposed;
        /// <summary>
        /// The field is static, so reads and writes on different BPComm objects wait for each
        /// other. A Mutex must be released on the thread that took it.
        /// </summary>
        private static Mutex mut;
        public BPType SModel;
        /// <summary>
        /// These hold the last reading decoded by DecodeUP. They are reset to zero for status 1–5,
        /// 8 or 9, and left untouched for 6 and 7.
        /// </summary>
        public byte Systolic;
        public byte Diastolic;
        public byte Puls;
        public byte Mean;
        public byte Status;
        public bool IsConnected;
        /// <summary>
        /// DecodeUP sets this to 1 when a frame starts with byte 1, and EventWait sets it to 2.
        /// </summary>
        public int DevCode;
        private __Delegate_BPLoaded onBPLoaded;
        private __Delegate_BPUnLoaded onBPUnLoaded;
        private __Delegate_BPStatusOK onBPStatusOK;
        private __Delegate_BPStatusError onBPStatusError;
        private __Delegate_BPError onBPError;
        private __Delegate_BPReceived onBPReceived;

        /// <summary>
        /// No port is opened here: hPort starts null, so Port_Write returns 0 until a handle is
        /// set.
        /// </summary>
        public unsafe BPComm(BPType Mode) {
            this.onBPLoaded = null;
            this.onBPUnLoaded = null;
            this.onBPStatusOK = null;
            this.onBPStatusError = null;
            this.onBPError = null;
            this.onBPReceived = null;
            unsafe {
                void* memory;
                void* nameMemory;
                memory = (void*)Module.@new(0x101);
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
                this.Systolic = 0;
                this.Diastolic = 0;
                this.Puls = 0;
                this.Mean = 0;
                this.mvar_Mode = Mode;
                this.SModel = this.mvar_Mode;
            }
        }

        /// <summary>
        /// The disposed flag turns a second call into a no-op. Each pointer is set to null once
        /// freed, so its null check skips a block already released.
        /// </summary>
        private unsafe void Dispose([MarshalAs(UnmanagedType.U1)] bool disposing) {
            if (!this.disposed) {
                // This has to come first, so the handle is closed and WorkThread joined before
                // ComBuffer and the counters are deleted.
                this.Shutdown_Port();
                if (this.ComBuffer != null) {
                    Module.delete((void*)this.ComBuffer);
                    this.ComBuffer = null;
                }
                if (this.Com_name != null) {
                    Module.delete((void*)this.Com_name);
                    this.Com_name = null;
                }
                if (this.Bytes_Read != null) {
                    Module.delete((void*)this.Bytes_Read);
                    this.Bytes_Read = null;
                }
                if (this.Bytes_Written != null) {
                    Module.delete((void*)this.Bytes_Written);
                    this.Bytes_Written = null;
                }
                if (this.dcb != null) {
                    Module.delete((void*)this.dcb);
                    this.dcb = null;
                }
                if (this.CommTimeouts != null) {
                    Module.delete((void*)this.CommTimeouts);
                    this.CommTimeouts = null;
                }
            }
            this.disposed = true;
        }

        /// <summary>
        /// Finalization is suppressed because the native blocks have already been freed by this
        /// call.
        /// </summary>
        public virtual void Dispose() {
            this.Dispose(true);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Reads three ASCII bytes as a decimal number, with H as the hundreds digit. Any byte
        /// outside '0'..'9' counts as '0', so the result is always 0–999 and the parse cannot fail.
        /// For example, 0x31, 0x32, 0x41 become "120", which gives 120.
        /// </summary>
        private int ConvertD(byte H, byte M, byte L) {
            byte[] digits = null;
            byte[] newDigits = new byte[3];
            newDigits.Initialize();
            digits = newDigits;
            if ((H >= 0x30) && (H <= 0x39)) {
                digits[0] = H;
            }
            else {
                digits[0] = 0x30;
            }
            if ((M >= 0x30) && (M <= 0x39)) {
                digits[1] = M;
            }
            else {
                digits[1] = 0x30;
            }
            if ((L >= 0x30) && (L <= 0x39)) {
                digits[2] = L;
            }
            else {
                digits[2] = 0x30;
            }
            int value = System.Convert.ToInt32(System.Text.Encoding.Default.GetString(digits));
            return value;
        }

        /// <summary>
        /// Chooses the frame type by its first byte. Byte 1 records DevCode. Byte 0x38, ASCII '8',
        /// marks a result frame whose second byte is an ASCII status digit. Any other first byte,
        /// or any status digit outside 0–9, changes nothing and raises no event.
        /// </summary>
        private void DecodeUP(byte[] BBuf) {
            int code;
            switch (BBuf[0]) {
                case 1: {
                    this.DevCode = 1;
                    break;
                }
                case 0x38: {
                    code = BBuf[1];
                    // Turns the ASCII digit into 0–9; for example, 0x33 becomes status 3.
                    code -= 0x30;
                    switch (code) {
                        case 0: {
                            this.Status = 0;
                            // Each value comes as a pair of bytes passed to Convert: diastolic
                            // from bytes 4–5, pulse from 6–7 and mean from 8–9. A status-0 frame
                            // must therefore hold at least 10 bytes, or the indexing throws
                            // IndexOutOfRangeException.
                            this.Diastolic = (byte)this.Convert(BBuf[4], BBuf[5]);
                            // Bytes 2–3 give systolic as an amount above diastolic, so the two are
                            // added. The sum is cast to byte, which keeps it modulo 256.
                            this.Systolic = (byte)(this.Diastolic + this.Convert(BBuf[2], BBuf[3]));
                            this.Puls = (byte)this.Convert(BBuf[6], BBuf[7]);
                            this.Mean = (byte)this.Convert(BBuf[8], BBuf[9]);
                            // The arguments follow the delegate's order of systolic, diastolic,
                            // mean, pulse and status, with each byte widened to short.
                            this.raise_BPReceived(this.Systolic, this.Diastolic, this.Mean, this.Puls, this.Status);
                            break;
                        }
                        case 1: {
                            // Status codes 1–5, 8 and 9 clear the reading but still report their
                            // status through BPReceived, with every value set to zero.
                            this.Status = 1;
                            this.Diastolic = 0;
                            this.Systolic = 0;
                            this.Puls = 0;
                            this.Mean = 0;
                            this.raise_BPReceived(this.Systolic, this.Diastolic, this.Puls, this.Mean, this.Status);
                            break;
                        }
                        case 2: {
                            this.Status = 2;
                            this.Diastolic = 0;
                            this.Systolic = 0;
                            this.Puls = 0;
                            this.Mean = 0;
                            this.raise_BPReceived(this.Systolic, this.Diastolic, this.Puls, this.Mean, this.Status);
                            break;
                        }
                        case 3: {
                            this.Status = 3;
                            this.Diastolic = 0;
                            this.Systolic = 0;
                            this.Puls = 0;
                            this.Mean = 0;
                            this.raise_BPReceived(this.Systolic, this.Diastolic, this.Puls, this.Mean, this.Status);
                            break;
                        }
                        case 4: {
                            this.Status = 4;
                            this.Diastolic = 0;
                            this.Systolic = 0;
                            this.Puls = 0;
                            this.Mean = 0;
                            this.raise_BPReceived(this.Systolic, this.Diastolic, this.Puls, this.Mean, this.Status);
                            break;
                        }
                        case 5: {
                            this.Status = 5;
                            this.Diastolic = 0;
                            this.Systolic = 0;
                            this.Puls = 0;
                            this.Mean = 0;
                            this.raise_BPReceived(this.Systolic, this.Diastolic, this.Puls, this.Mean, this.Status);
                            break;
                        }
                        // Statuses 6 and 7 keep the previous reading and Status and raise no
                        // event.
                        case 6:
                        case 7: {
                            break;
                        }
                        case 8: {
                            this.Status = 8;
                            this.Diastolic = 0;
                            this.Systolic = 0;
                            this.Puls = 0;
                            this.Mean = 0;
                            this.raise_BPReceived(this.Systolic, this.Diastolic, this.Puls, this.Mean, this.Status);
                            break;
                        }
                        case 9: {
                            this.Status = 9;
                            this.Diastolic = 0;
                            this.Systolic = 0;
                            this.Puls = 0;
                            this.Mean = 0;
                            this.raise_BPReceived(this.Systolic, this.Diastolic, this.Puls, this.Mean, this.Status);
                            break;
                        }
                    }
                    break;
                }
            }
        }

        /// <summary>
        /// It has the (object, EventArgs) shape of an EventHandler, so it can be attached to any
        /// such event; each call goes to ReadNIBP.
        /// </summary>
        private unsafe void EventRefresh(object sender, EventArgs e) {
            this.ReadNIBP();
        }

        /// <summary>
        /// Makes one read of up to 255 bytes and copies what arrived into a new managed array. It
        /// returns null when no bytes arrived before the timeouts set by Setup_Port ran out.
        /// </summary>
        private unsafe byte[] Port_Read() {
            int index;
            byte[] result;
            byte[] data = null;
            mut.WaitOne();
            this.Bytes_Transferred = 0;
            this.Read_Com = Module.ReadFile(this.hPort, this.ComBuffer, 0xff, this.Bytes_Read, null);
            if (this.Bytes_Read == null) {
                result = null;
            }
            else {
                // The unsigned count is cast to int. A count above int.MaxValue would turn
                // negative and is handled like zero.
                this.Bytes_Transferred = (int)*(this.Bytes_Read);
                if (this.Bytes_Transferred < 0) {
                    mut.ReleaseMutex();
                    result = null;
                }
                else if (this.Bytes_Transferred == 0) {
                    mut.ReleaseMutex();
                    result = null;
                }
                else {
                    byte[] newData = new byte[this.Bytes_Transferred];
                    newData.Initialize();
                    data = newData;
                    for (index = 0; index < this.Bytes_Transferred; index++) {
                        // The sbyte-to-byte cast keeps the bit pattern, so raw bytes 0x80–0xFF
                        // come out as 128–255.
                        data[index] = (byte)this.ComBuffer[index];
                    }
                    mut.ReleaseMutex();
                    result = data;
                }
            }
            return result;
        }

        /// <summary>
        /// Sends Num bytes from WBuffer and returns the count the driver reports as written. With
        /// no open handle it returns 0 without taking the mutex. Num is a byte, so one call sends
        /// at most 255 bytes.
        /// </summary>
        private unsafe uint Port_Write(sbyte* WBuffer, byte Num) {
            uint written;
            int count;
            if (this.hPort != null) {
                mut.WaitOne();
                if (Num > 0) {
                    this.Write_Com = Module.WriteFile(this.hPort, WBuffer, (uint)Num, this.Bytes_Written, null);
                }
                mut.ReleaseMutex();
                count = (int)(*(this.Bytes_Written));
            }
            else {
                count = 0;
            }
            written = (uint)count;
            return written;
        }

        /// <summary>
        /// Configures an already-open hPort. It returns 0 on success, or the Win32 error code of
        /// the first step that fails. The port state is read, changed and written back, then the
        /// timeouts the same way, then the modem lines are set, and each step needs the one before
        /// it to have succeeded.
        /// </summary>
        private unsafe int Setup_Port() {
            this.Port_Ready = Module.SetupComm(this.hPort, 0x100, 0x100);
            this.Port_Ready = Module.GetCommState(this.hPort, this.dcb);
            if (this.Port_Ready == 0) {
                return (int)Module.GetLastError();
            }
            this.default_BaudRate = (int)this.dcb->BaudRate;
            this.default_Parity = (int)this.dcb->Parity;
            this.default_ByteSize = (int)this.dcb->ByteSize;
            this.default_StopBits = (int)this.dcb->StopBits;
            // 0x2580 is 9600 baud. Both modes use no parity and 8 data bits. In the Win32 DCB,
            // StopBits 2 means two stop bits and 0 means one, so UA_767PC runs 8N2 and TM_2655P
            // runs 8N1. Any other mode value keeps the port's current settings.
            switch (this.mvar_Mode) {
                case BPType.UA_767PC: {
                    this.dcb->BaudRate = 0x2580;
                    this.dcb->Parity = 0;
                    this.dcb->ByteSize = 8;
                    this.dcb->StopBits = 2;
                    break;
                }
                case BPType.TM_2655P: {
                    this.dcb->BaudRate = 0x2580;
                    this.dcb->Parity = 0;
                    this.dcb->ByteSize = 8;
                    this.dcb->StopBits = 0;
                    break;
                }
            }
            this.dcb->XoffChar = 0x13;
            this.dcb->XoffLim = 0x200;
            this.dcb->XonChar = 0x11;
            this.dcb->XonLim = 0x800;
            // These masks act on the Win32 DCB bitfield. -16385 is ~0x4000 and clears bit 14,
            // abort-on-error. -5 and -9 clear bits 2 and 3, CTS and DSR output flow control.
            this.dcb->flags &= -16385;
            this.dcb->flags &= -5;
            this.dcb->flags &= -9;
            // Bits 4–5 (DTR control) are cleared with ~0x30 and set to 1, which enables DTR. Bits
            // 12–13 (RTS control) are likewise set to 1. Bit 0, fBinary, must be set under Win32.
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
            // A read ends after 50 ms of silence between bytes, or after 10 ms per requested byte
            // plus 50 ms in total. For Port_Read's 255 bytes that is 10 × 255 + 50 = 2600 ms at
            // most.
            this.CommTimeouts->ReadIntervalTimeout = 50;
            this.CommTimeouts->ReadTotalTimeoutConstant = 50;
            this.CommTimeouts->ReadTotalTimeoutMultiplier = 10;
            this.CommTimeouts->WriteTotalTimeoutConstant = 50;
            this.CommTimeouts->WriteTotalTimeoutMultiplier = 10;
            this.Port_Ready = Module.SetCommTimeouts(this.hPort, this.CommTimeouts);
            if (this.Port_Ready == 0) {
                return (int)Module.GetLastError();
            }
            // The Win32 codes 4, 6, 3 and 5 are CLRRTS, CLRDTR, SETRTS and SETDTR, so both lines
            // are dropped and then raised again in that order.
            Module.EscapeCommFunction(this.hPort, 4);
            Module.EscapeCommFunction(this.hPort, 6);
            Module.EscapeCommFunction(this.hPort, 3);
            Module.EscapeCommFunction(this.hPort, 5);
            return 0;
        }

        /// <summary>
        /// Acts only while a handle is open, so a repeat call does nothing and BPUnLoaded fires
        /// once for each open port.
        /// </summary>
        public unsafe void Shutdown_Port() {
            if (this.hPort != null) {
                Module.CloseHandle(this.hPort);
                // hPort is cleared before the join, so any Port_Write from then on returns 0 at
                // once.
                this.hPort = null;
                // The reading thread ends within one read timeout; it must not outlive the buffers.
                this.WorkThread?.Join();
                this.raise_BPUnLoaded();
            }
        }

        [return: MarshalAs(UnmanagedType.U1)]
        public bool OpenDevice() {
            bool result = true;
            return result;
        }

        /// <summary>
        /// It has the EventHandler shape and only records DevCode 2.
        /// </summary>
        public void EventWait(object sender, EventArgs e) {
            this.DevCode = 2;
        }

        /// <summary>
        /// Each add and remove is Synchronized, which locks on this instance, so changes to the
        /// handler list never overlap each other or a raise_ call.
        /// </summary>
        public event __Delegate_BPLoaded BPLoaded {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.onBPLoaded = (__Delegate_BPLoaded)Delegate.Combine(this.onBPLoaded, value);
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.onBPLoaded = (__Delegate_BPLoaded)Delegate.Remove(this.onBPLoaded, value);
            }
        }

        /// <summary>
        /// Also locks on this instance, so handlers run on the calling thread while the lock is
        /// held.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized), SpecialName]
        protected void raise_BPLoaded() {
            if (this.onBPLoaded != null) {
                this.onBPLoaded();
            }
        }

        public event __Delegate_BPUnLoaded BPUnLoaded {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.onBPUnLoaded = (__Delegate_BPUnLoaded)Delegate.Combine(this.onBPUnLoaded, value);
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.onBPUnLoaded = (__Delegate_BPUnLoaded)Delegate.Remove(this.onBPUnLoaded, value);
            }
        }

        [MethodImpl(MethodImplOptions.Synchronized), SpecialName]
        protected void raise_BPUnLoaded() {
            if (this.onBPUnLoaded != null) {
                this.onBPUnLoaded();
            }
        }

        public event __Delegate_BPStatusOK BPStatusOK {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.onBPStatusOK = (__Delegate_BPStatusOK)Delegate.Combine(this.onBPStatusOK, value);
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.onBPStatusOK = (__Delegate_BPStatusOK)Delegate.Remove(this.onBPStatusOK, value);
            }
        }

        [SpecialName, MethodImpl(MethodImplOptions.Synchronized)]
        protected void raise_BPStatusOK() {
            if (this.onBPStatusOK != null) {
                this.onBPStatusOK();
            }
        }

        public event __Delegate_BPStatusError BPStatusError {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.onBPStatusError = (__Delegate_BPStatusError)Delegate.Combine(this.onBPStatusError, value);
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.onBPStatusError = (__Delegate_BPStatusError)Delegate.Remove(this.onBPStatusError, value);
            }
        }

        [MethodImpl(MethodImplOptions.Synchronized), SpecialName]
        protected void raise_BPStatusError() {
            if (this.onBPStatusError != null) {
                this.onBPStatusError();
            }
        }

        public event __Delegate_BPError BPError {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.onBPError = (__Delegate_BPError)Delegate.Combine(this.onBPError, value);
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.onBPError = (__Delegate_BPError)Delegate.Remove(this.onBPError, value);
            }
        }

        [SpecialName, MethodImpl(MethodImplOptions.Synchronized)]
        protected void raise_BPError(int errorCode) {
            if (this.onBPError != null) {
                this.onBPError(errorCode);
            }
        }

        public event __Delegate_BPReceived BPReceived {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.onBPReceived = (__Delegate_BPReceived)Delegate.Combine(this.onBPReceived, value);
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.onBPReceived = (__Delegate_BPReceived)Delegate.Remove(this.onBPReceived, value);
            }
        }

        [SpecialName, MethodImpl(MethodImplOptions.Synchronized)]
        protected void raise_BPReceived(short systolic, short diastolic, short mean, short puls, short status) {
            if (this.onBPReceived != null) {
                this.onBPReceived(systolic, diastolic, mean, puls, status);
            }
        }

        /// <summary>
        /// Only suppresses finalization; unlike Dispose, it frees no native block.
        /// </summary>
        public void __dtor() {
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Creates the shared mutex before any instance can read or write the port.
        /// </summary>
        static BPComm() {
            mut = new Mutex();
        }

        public delegate void __Delegate_BPError(int ErrorCode);

        public delegate void __Delegate_BPLoaded();

        public delegate void __Delegate_BPReceived(short Systolic, short Diastolic, short Mean, short Puls, short Status);

        public delegate void __Delegate_BPStatusError();

        public delegate void __Delegate_BPStatusOK();

        public delegate void __Delegate_BPUnLoaded();

        /// <summary>
        /// UA_767PC is 0, so it is also the default value of any BPType field.
        /// </summary>
        public enum BPType {
            TM_2655P = 1,
            UA_767PC = 0,
            // The names the Home Unit gives the same two cuffs (BP_MODE "A" and "B").
            A_D_42 = UA_767PC,
            BP506N = TM_2655P
        }
    }
}
