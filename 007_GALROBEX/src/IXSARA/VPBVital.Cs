using System;
using System.IO;
using System.Threading;
using System.Media;
using System.Windows.Forms;

namespace IXSARA
{
    public partial class VPBVital
    {

        // ////////////////////////////////////////////////////////////// members
        public   VpbNum N_T1, N_T2, N_SPO2, N_NIBP_SYS, N_NIBP_MEAN, N_NIBP_DIA, N_NIBP_PULS, N_PP,
            N_HR, N_ESR, N_RR_C, N_RR_I;
        public byte[] PatientKey;
        public bool disposed = false;
        private bool mvar_Run;
        private Thread tAcquireData;
        private int mvar_LeadIStatus;
        private int mvar_LeadIIStatus;
        private int mvar_LeadIIIStatus;
        private int mvar_LeadVLStatus;
        private int mvar_LeadVFStatus;
        private int mvar_LeadVRStatus;
        private int mvar_LeadV1Status;
        public byte GraphPos;
        public byte[] Graph;
        public byte SerPort;
        public bool BRecording_Num;
        public bool BRecording_Wave;
        public bool BBroadcast;
        public Stream SessionStream;
        public int mvar_LeadID;
        public MemoryStream RecordStream;
        public DateTime EventTime;



        // ////////////////////////////////////////////////////////////// methods
        private void Dispose(bool disposing)
        {
            if (!this.disposed)
            {
                this.StopPB();
            }
            disposed = true;
        }

        public void Dispose()
        {
          Dispose(true);
          GC.SuppressFinalize(this);
        }

        ///
        /// ///// Reset handler , Init handler and provide waiting event - It is test for
        /// that all configured port are present.
        
        private int Init()
        {
            byte Port;
            UInt32 Err = 0;
            Port = 0;
            int DaletStatus;
            int Cnt = 0;

            // Reset handler
            Port = this.SerPort;
            do
            {
                Thread CurrentThread = Thread.CurrentThread;
                Thread.Sleep(200);

                DaletStatus = Module.da(Port);
                if (DaletStatus == 0)
                {
                    return 0;
                }
                if (DaletStatus == 2)
                {
                    Err = Module.ResetHandler(Port);
                    if (Err != 0)
                    {
                        return (int)Err;
                    }
                    CurrentThread = Thread.CurrentThread;
                    Thread.Sleep(300);
                    Err = Module.InitHandler(Port);
                }
                if (DaletStatus == 1)
                {
                    return 0;
                }
            } while (++Cnt < 10);
       
            return -1;
        }




        public int LeadIStatus
        {
            get
            {
                return mvar_LeadIStatus;
            }
            set
            {
                if (mvar_LeadIStatus != value)
                {
                    raise_eLeadIStatus(this, 10, value);
                }
                mvar_LeadIStatus = value;
            }
        }


        public int LeadIIStatus
        {
            get
            {
                return mvar_LeadIIStatus;
            }
            set
            {
                if (mvar_LeadIIStatus != value)
                {
                    raise_eLeadIIStatus(this, 11, value);
                }
                mvar_LeadIIStatus = value;
            }
        }


        public int LeadIIIStatus
        {
            get
            {
                return mvar_LeadIIIStatus;
            }
            set
            {
                if (mvar_LeadIIIStatus != value)
                {
                    raise_eLeadIIIStatus(this, 12, value);
                }
                mvar_LeadIIIStatus = value;
            }
        }


        public int LeadVLStatus
        {
            get
            {
                return mvar_LeadVLStatus;
            }
            set
            {
                if (mvar_LeadVLStatus != value)
                {
                    raise_eLeadVLStatus(this, 13, value);
                }
                mvar_LeadVLStatus = value;
            }
        }


        public int LeadVFStatus
        {
            get
            {
                return mvar_LeadVFStatus;
            }
            set
            {
                if (mvar_LeadVFStatus != value)
                {
                    raise_eLeadVFStatus(this, 14, value);
                }
                mvar_LeadVFStatus = value;
            }
        }


        public int LeadVRStatus
        {
            get
            {
                return mvar_LeadVRStatus;
            }
            set
            {
                if (mvar_LeadVRStatus != value)
                {
                    raise_eLeadVRStatus(this, 15, value);
                }
                mvar_LeadVRStatus = value;
            }
        }


        public int LeadV1Status
        {
            get
            {
                return mvar_LeadV1Status;
            }
            set
            {
                if (mvar_LeadV1Status != value)
                {
                    raise_eLeadV1Status(this, 16, value);
                }
                mvar_LeadV1Status = value;
            }
        }


        public delegate void __Delegate_VPBLoaded();
        public event __Delegate_VPBLoaded VPBLoaded;
        unsafe protected void raise_VPBLoaded()
        {
            if(VPBLoaded != null)
            {
                VPBLoaded();          
            }
        }


        public delegate void __Delegate_VPBUnLoaded();
        public event __Delegate_VPBUnLoaded VPBUnLoaded;
        unsafe protected void raise_VPBUnLoaded()
        {
            if( VPBUnLoaded != null) {
                VPBUnLoaded();          
            }
        }


        public delegate void __Delegate_BPReceived(Int16 Systolic, Int16 Diastolic, Int16 Mean, Int16 Puls, Int16 Status);
        public event __Delegate_BPReceived BPReceived;
        unsafe protected void raise_BPReceived(Int16 i1, Int16 i2, Int16 i3, Int16 i4, Int16 i5)
        {
            if(BPReceived != null)
            {
                BPReceived(i1, i2, i3, i4, i5);          
            }
        }


        public delegate void __Delegate_SPOO2(Int16 SPO2, Int16 PP, Int16 Status);
        public event __Delegate_SPOO2 SPOO2;
        unsafe protected void raise_SPOO2(Int16 i1, Int16 i2, Int16 i3)
        {
            if( SPOO2 != null ) {
                SPOO2(i1, i2, i3);          
            }
        }


        public delegate void __Delegate_Temp(Int16 Value, Int16 Status);
        public event __Delegate_Temp Temp;
        unsafe protected void raise_Temp(Int16 i1, Int16 i2)
        {
            if( Temp != null) {
                Temp(i1, i2);          
            }
        }


        public delegate void __Delegate_HR(Int16 Value, Int16 Status);
        public event __Delegate_HR HR;
        unsafe protected void raise_HR(Int16 i1, Int16 i2)
        {
            if( HR != null) {
                HR(i1, i2);          
            }
        }


        public delegate void __Delegate_IIGRAPH(VPBVital sender, byte[] GraphData);
        public event __Delegate_IIGRAPH IIGRAPH;
        unsafe protected void raise_IIGRAPH(VPBVital i1, byte[] i2)
        {
           if(IIGRAPH != null)
           {
             IIGRAPH(i1, i2);
           }
          
        }


        public delegate void __Delegate_Disconnect(VPBVital sender);
        public event __Delegate_Disconnect Disconnect;
        unsafe protected void raise_Disconnect(VPBVital i1)
        {
            if(Disconnect != null) {
                Disconnect(i1);          
            }
        }


        public delegate void __Delegate_eLeadIStatus(VPBVital sender, int LeadID, int Status);
        public event __Delegate_eLeadIStatus eLeadIStatus;
        unsafe protected void raise_eLeadIStatus(VPBVital i1, int i2, int i3)
        {
            if(eLeadIStatus != null) {
                eLeadIStatus(i1, i2, i3);          
            }
        }


        public delegate void __Delegate_eLeadIIStatus(VPBVital sender, int LeadID, int Status);
        public event __Delegate_eLeadIIStatus eLeadIIStatus;
        unsafe protected void raise_eLeadIIStatus(VPBVital i1, int i2, int i3)
        {
            if( eLeadIIStatus != null) {
                eLeadIIStatus(i1, i2, i3);          
            }
        }


        public delegate void __Delegate_eLeadIIIStatus(VPBVital sender, int LeadID, int Status);
        public event __Delegate_eLeadIIIStatus eLeadIIIStatus;
        unsafe protected void raise_eLeadIIIStatus(VPBVital i1, int i2, int i3)
        {
            if( eLeadIIIStatus != null) {
                eLeadIIIStatus(i1, i2, i3);          
            }
        }


        public delegate void __Delegate_eLeadVLStatus(VPBVital sender, int LeadID, int Status);
        public event __Delegate_eLeadVLStatus eLeadVLStatus;
        unsafe protected void raise_eLeadVLStatus(VPBVital i1, int i2, int i3)
        {
            if( eLeadVLStatus != null) {
                eLeadVLStatus(i1, i2, i3);          
            }
        }


        public delegate void __Delegate_eLeadVFStatus(VPBVital sender, int LeadID, int Status);
        public event __Delegate_eLeadVFStatus eLeadVFStatus;
        unsafe protected void raise_eLeadVFStatus(VPBVital i1, int i2, int i3)
        {
            if( eLeadVFStatus != null) {
                eLeadVFStatus(i1, i2, i3);          
            }
        }


        public delegate void __Delegate_eLeadVRStatus(VPBVital sender, int LeadID, int Status);
        public event __Delegate_eLeadVRStatus eLeadVRStatus;
        unsafe protected void raise_eLeadVRStatus(VPBVital i1, int i2, int i3)
        {
            if( eLeadVRStatus != null) {
                eLeadVRStatus(i1, i2, i3);          
            }
        }


        public delegate void __Delegate_eLeadV1Status(VPBVital sender, int LeadID, int Status);
        public event __Delegate_eLeadV1Status eLeadV1Status;
        unsafe protected void raise_eLeadV1Status(VPBVital i1, int i2, int i3)
        {
            if( eLeadV1Status != null) {
                eLeadV1Status(i1, i2, i3);          
            }
        }


        public int LeadID
        {
            get
            {
                return mvar_LeadID;
            }
            set
            {
                if (mvar_LeadID != value)
                {
                    raise_LeadChanged(this, value);
                }
                mvar_LeadID = value;
            }
        }


        public delegate void __Delegate_LeadChanged(VPBVital sender, int LeadID);
        public event __Delegate_LeadChanged LeadChanged;
        unsafe protected void raise_LeadChanged(VPBVital i1, int i2)
        {
            if(LeadChanged != null) {
                LeadChanged(i1, i2);          
            }
        }

        /// //////////////////////////////////////////////////////////////
        /// closing telemetric up-level communication
        
        public  int StopPB()
        {
            byte Port;
           int DaletStatus, Cnt;
            UInt32 Err = 0;
            Port = 0;
            Cnt = 0;
            Port = this.SerPort;
            DaletStatus = Module.da(Port);
            ShutDown(); 
            mvar_Run = false;
            

            raise_VPBUnLoaded();
            return 0;
        }
        public unsafe void MemCopy(byte[] Dest, int Offset, sbyte* Sorc, int Len)
        {
            int i = 0;
            while (i < Len)
            {
                Dest[Offset + i] = unchecked((byte)(*(Sorc + i)));
                ++i;
            }

        }


        // Stops the box's handler on SerPort.
        private void ShutDown()
        {
            Module.StopHandler(this.SerPort);
        }

        public void StartNIBP()
        {
        }


        public void StopNIBP()
        {
        }

        public void __dtor()
        {
          GC.SuppressFinalize(this);
        }
    }
}
