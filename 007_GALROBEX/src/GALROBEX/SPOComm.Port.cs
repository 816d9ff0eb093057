using System.Threading;

namespace GALROBEX
{
    // The half of SPOComm that opens the port and reads the oximeter.
    public unsafe partial class SPOComm
    {
        /// <summary>
        /// Opens COMn at 4800 8N1 and starts the thread that feeds decode() byte by byte.
        /// </summary>
        public void Open_Port(int port)
        {
            this.port = port;
            hPort = Module.OpenCom(port, Com_name);
            if (hPort == null)
            {
                return;
            }
            Setup_Port();
            Graph = new byte[25];
            GraphPos = 0;
            IsConnected = true;
            RaiseSPOO2Loaded();
            WorkThread = new Thread(ReadLoop);
            WorkThread.IsBackground = true;
            WorkThread.Start();
        }

        /// <summary>
        /// After each measurement frame the pleth byte goes into Graph, and every 25 of them are
        /// raised as SPOO2GRAPH. A heart-rate frame (address 2) completes a reading: SPOO2 carries
        /// the SpO2 and pulse decoded so far with the status flags (address 6) as status.
        /// </summary>
        private void ReadLoop()
        {
            while (hPort != null)
            {
                byte[] data = Port_Read();
                if (data == null)
                {
                    continue;
                }
                byte state = i;
                decode(data[0]);
                if (state != 3 || (data[0] & 128) != 0)
                {
                    continue;
                }
                Graph[GraphPos++] = pleth;
                if (GraphPos == Graph.Length)
                {
                    GraphPos = 0;
                    RaiseSPOO2GRAPH(this, (byte[])Graph.Clone());
                }
                if (address == 2)
                {
                    Status = flags;
                    RaiseSPOO2(this, o2, hr, Status);
                }
            }
            IsConnected = false;
        }
    }
}
