namespace GALROBEX {
    using System;
    using System.Collections;
    using System.Globalization;
    using System.Text;

    // The half of GLComm that opens the port, writes the commands and reads the meter's replies.
    public partial class GLComm {
        /// <summary>
        /// Opens COMn at 9600 8N1. The reading thread starts with OpenDevice(false).
        /// </summary>
        public unsafe void Open_Port(int port) {
            this.port = port;
            this.hPort = Module.OpenCom(port, this.Com_name);
            if (this.hPort == null) {
                return;
            }
            if (this.Setup_Port() != 0) {
                Module.CloseHandle(this.hPort);
                this.hPort = null;
                return;
            }
            this.IsConnected = true;
            this.raise_GLLoaded();
        }

        /// <summary>
        /// Sends the command as ASCII; returns the count written, 0 when no port is open.
        /// </summary>
        private unsafe uint Port_Write(string command) {
            if (this.hPort == null) {
                return 0;
            }
            byte[] bytes = Encoding.ASCII.GetBytes(command);
            fixed (byte* data = bytes) {
                this.Write_Com = Module.WriteFile(this.hPort, data, (uint)bytes.Length, this.Bytes_Written, null);
            }
            return *(this.Bytes_Written);
        }

        /// <summary>
        /// Reads the meter until the port closes and hands each line of its replies to Reply.
        /// </summary>
        private unsafe void CallBackOpen() {
            string pending = "";
            while (this.hPort != null) {
                byte[] data = this.Port_Read();
                if (data == null) {
                    continue;
                }
                pending += Encoding.ASCII.GetString(data);
                int end;
                while ((end = pending.IndexOf('\n')) >= 0) {
                    this.Reply(pending.Substring(0, end).Trim());
                    pending = pending.Substring(end + 1);
                }
            }
            this.IsConnected = false;
        }

        /// <summary>
        /// The meter's reply lines: to "DM@" `@ "serial"` (the meter is on line: GLOnLine); to
        /// "DMP" a header `P count,"serial","units"` and then count records
        /// `P "MM/dd/yy","HH:mm:ss","value"`. GLReceived comes with the last record (at once for a
        /// count of 0). Dates are kept as yyyy-MM-dd, which reads back as a Date in any culture.
        /// </summary>
        private void Reply(string line) {
            if (line.Length < 2) {
                return;
            }
            string[] f = line.Substring(2).Split(',');
            for (int n = 0; n < f.Length; n++) {
                f[n] = f[n].Trim().Trim('"').Trim();
            }
            if (line[0] == '@') {
                this.SN = f[0];
                this.IsOnLine = true;
                this.raise_GLOnLine(this);
                return;
            }
            if (line[0] != 'P' || f.Length != 3) {
                return;
            }
            short count;
            if (short.TryParse(f[0], out count)) {
                this.DataAmount = count;
                this.lSN = f[1];
                this.gUnits = f[2];
                this.Row_Num = 0;
                this.Values = new ArrayList();
            }
            else {
                GLData value = new GLData();
                value.Date = DateTime.ParseExact(f[0], "MM/dd/yy", CultureInfo.InvariantCulture).ToString("yyyy-MM-dd");
                value.Time = f[1];
                value.Value = short.Parse(f[2], CultureInfo.InvariantCulture);
                value.Units = this.gUnits;
                value.SN = this.lSN;
                this.Values.Add(value);
                this.Row_Num++;
            }
            if (this.Row_Num == this.DataAmount) {
                this.raise_GLReceived(this, this.Values);
            }
        }
    }
}
