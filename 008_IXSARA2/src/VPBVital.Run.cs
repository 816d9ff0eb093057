using System.IO;
using IXSARA;

namespace IXSARA2
{
    // The acquisition half of VPBVital: the worker StartPB starts, and what the box's records mean.
    public partial class VPBVital
    {
        private int _EcgCable;

        public VPBVital()
        {
            N_T1 = new VpbNum(); N_T2 = new VpbNum(); N_SPO2 = new VpbNum(); N_PP = new VpbNum();
            N_NIBP_SYS = new VpbNum(); N_NIBP_MEAN = new VpbNum(); N_NIBP_DIA = new VpbNum();
            N_NIBP_PULS = new VpbNum(); N_HR = new VpbNum(); N_ESR = new VpbNum();
            N_RR_C = new VpbNum(); N_RR_I = new VpbNum();
        }

        /// <summary>
        /// Brings the handler up (PBInitialized), reads the box's records (PBRunning with the first
        /// one) until a stop is asked for; a box that goes away raises PBDisconnected and is brought
        /// up again. Ends in Stopped (PBStopped), also when the handler can't be brought up.
        /// </summary>
        private unsafe void InitializeAndRun()
        {
            SetCurrentThreadCulture();
            short* data = stackalloc short[128];
            byte kind;
            while (!_StopRequested && InitializeHandler())
            {
                PBInitialized?.Invoke();
                int count;
                while (!_StopRequested && (count = Module1.NextRecord(SerPort, 200, data, &kind)) >= 0)
                {
                    if (_ResetRequested)
                    {
                        _ResetRequested = false;
                        Module1.NextValue(SerPort, (byte)'R');
                    }
                    if (kind == 0)
                    {
                        continue;
                    }
                    if (_LastPBStatus != PBStatus.Running && !_StopRequested)
                    {
                        SetStatus(PBStatus.Running);
                        PBRunning?.Invoke();
                    }
                    Record((char)kind, data, count);
                }
                if (!_StopRequested)
                {
                    SetStatus(PBStatus.Disconnected);
                    PBDisconnected?.Invoke();
                }
            }
            Module1.StopHandler(SerPort);
            SetStatus(PBStatus.Stopped);
            PBStopped?.Invoke();
        }

        /// <summary>
        /// One record of the box: H hr status; S spo2 (tenths of %) pp status; N sys dia mean puls
        /// status; T temperature (tenths of a degree C) status; L lead-id status; C notch myogram
        /// baseline cable (filter settings); E samples (ECG of the selected lead, 500 per second),
        /// written as a packet (lead id, then 16-bit little-endian samples) to ECGStream and, while
        /// BRecording_Wave, to RecordStream.
        /// </summary>
        private unsafe void Record(char kind, short* d, int count)
        {
            switch (kind)
            {
                case 'H':
                    Set(N_HR, d[0], d[1]);
                    HRReceived?.Invoke(d[0], (HRStatus)d[1]);
                    break;
                case 'S':
                    Set(N_SPO2, d[0], d[2]);
                    Set(N_PP, d[1], d[2]);
                    SPO2Received?.Invoke(d[0], d[1], (SPO2Status)d[2]);
                    break;
                case 'N':
                    Set(N_NIBP_SYS, d[0], d[4]);
                    Set(N_NIBP_DIA, d[1], d[4]);
                    Set(N_NIBP_MEAN, d[2], d[4]);
                    Set(N_NIBP_PULS, d[3], d[4]);
                    NIBPReceived?.Invoke(d[0], d[1], d[2], d[3], (NIBPStatus)d[4]);
                    break;
                case 'T':
                    Set(N_T1, d[0], d[1]);
                    TemperatureReceived?.Invoke(d[0], (TemperatureStatus)d[1]);
                    break;
                case 'L':
                    GetType().GetProperty("Lead" + (LEADS)d[0] + "Status")?.SetValue(this, (ECGStatus)d[1]);
                    break;
                case 'C':
                    _EcgNF = d[0]; _EcgMG = d[1]; _EcgBL = d[2]; _EcgCable = d[3];
                    break;
                case 'E':
                    byte[] packet = new byte[2 + 2 * count];
                    packet[0] = (byte)mvar_LeadID;
                    packet[1] = (byte)((int)mvar_LeadID >> 8);
                    for (int n = 0; n < count; n++)
                    {
                        packet[2 + 2 * n] = (byte)d[n];
                        packet[3 + 2 * n] = (byte)(d[n] >> 8);
                    }
                    ECGStream?.Write(packet, 0, packet.Length);
                    if (BRecording_Wave)
                    {
                        RecordStream?.Write(packet, 0, packet.Length);
                    }
                    break;
            }
        }

        private static void Set(VpbNum number, short value, short status)
        {
            number.Value = value;
            number.Status = (byte)status;
        }

        /// <summary>
        /// Starts an NIBP measurement on the box, or stops the one running.
        /// </summary>
        public void StartStopNIBP()
        {
            Module1.NextValue(SerPort, (byte)'N');
        }

        // The box's ECG filter settings as its last C record gave them: notch 0 50 Hz, 1 60 Hz,
        // 2 off; myogram 0 25 Hz, 1 35 Hz, 2 off; baseline 0 15, 1 30, 2 60 Hz, 3 off; cable 0 none,
        // 1 3-lead, 2 5-lead, 3 10-lead.
        public int GetECG_NF() { return _EcgNF; }

        public int GetECG_MG() { return _EcgMG; }

        public int GetECG_BL() { return _EcgBL; }

        public int GetECG_CableType() { return _EcgCable; }
    }
}
