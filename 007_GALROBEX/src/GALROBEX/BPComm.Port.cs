namespace GALROBEX {
    using System;
    using System.Threading;

    // The half of BPComm that opens the port and reads the cuff.
    public partial class BPComm {
        /// <summary>
        /// Opens COMn with the line settings of the model and starts the thread that reads the
        /// cuff's frames. IsConnected tells whether that worked; a failed setup raises BPError.
        /// </summary>
        public unsafe void Open_Port(int port) {
            this.port = port;
            this.hPort = Module.OpenCom(port, this.Com_name);
            if (this.hPort == null) {
                return;
            }
            int error = this.Setup_Port();
            if (error != 0) {
                Module.CloseHandle(this.hPort);
                this.hPort = null;
                this.raise_BPError(error);
                return;
            }
            this.IsConnected = true;
            this.raise_BPLoaded();
            this.WorkThread = new Thread(() => {
                while (this.hPort != null) {
                    this.EventRefresh(this, EventArgs.Empty);
                }
                this.IsConnected = false;
            });
            this.WorkThread.IsBackground = true;
            this.WorkThread.Start();
        }

        /// <summary>
        /// Drops RTS and DTR, so the cuff sees the host go away, then closes the port.
        /// </summary>
        public unsafe void ShutdownDevice() {
            if (this.hPort != null) {
                Module.EscapeCommFunction(this.hPort, 4);
                Module.EscapeCommFunction(this.hPort, 6);
            }
            this.Shutdown_Port();
        }

        /// <summary>
        /// Decodes what one read brought (a frame arrives in one burst). A frame too short for its
        /// status is dropped.
        /// </summary>
        private void ReadNIBP() {
            byte[] frame = this.Port_Read();
            if (frame == null) {
                return;
            }
            try {
                this.DecodeUP(frame);
            }
            catch (IndexOutOfRangeException) {
            }
        }

        /// <summary>
        /// Two ASCII hex digits, high first: '5','0' gives 0x50 = 80. A byte that is no hex digit
        /// counts as 0, as in ConvertD.
        /// </summary>
        private int Convert(byte H, byte L) {
            return (Hex(H) * 16) + Hex(L);
        }

        private static int Hex(byte c) {
            int digit = "0123456789ABCDEF".IndexOf(char.ToUpperInvariant((char)c));
            return digit < 0 ? 0 : digit;
        }
    }
}
