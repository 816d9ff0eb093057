/*
 * Drives a vital-sign monitor connection, identified by SerPort, through a status state machine
 * and reports changes to subscribers as events. StartPB captures the caller's culture and, only
 * from NotInitialized, moves to Initializing and runs InitializeAndRun on a new thread. StopPB and
 * Dispose set _StopRequested and move to Stopping, and ResetPB sets _ResetRequested, so requests
 * reach the worker through shared flags; _StopRequested ends InitializeHandler's polling loop.
 * InitializeHandler polls the native handler state through Module1, resetting it when stopped, for
 * at most 15 passes. The twelve lead-status properties and LeadID raise their events only when the
 * assigned value differs from the stored one.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Threading;
using System.Runtime.InteropServices;
using IXSARA2;
using IXSARA;

namespace IXSARA2
{
    public partial class VPBVital : IDisposable
    {
        /// <summary>
        /// Worker thread created by StartPB; a new one is created on each start from
        /// NotInitialized.
        /// </summary>
        private Thread _AcquireDataThread;
        private Thread _AcquireWaveDataThread;
        private Thread _AcquireNumDataThread;
        /// <summary>
        /// Current state, written only through SetStatus; StartPB, StopPB, ResetPB and Destroy each
        /// read it to decide whether a request has any effect.
        /// </summary>
        private PBStatus _LastPBStatus;
        /// <summary>
        /// Cleared by StartPB and set by StopPB and Destroy; InitializeHandler checks it at the top
        /// of each polling pass and returns false without raising PBError once it is set.
        /// </summary>
        private bool _StopRequested;
        /// <summary>
        /// Cleared by StartPB and set by ResetPB only while the status is neither NotInitialized
        /// nor Stopping.
        /// </summary>
        private bool _ResetRequested;
        private Thread tAcquireData;
        private ECGStatus mvar_LeadIStatus;
        private ECGStatus mvar_LeadIIStatus;
        private ECGStatus mvar_LeadIIIStatus;
        private ECGStatus mvar_LeadVLStatus;
        private ECGStatus mvar_LeadVFStatus;
        private ECGStatus mvar_LeadVRStatus;
        private ECGStatus mvar_LeadV1Status;
        private ECGStatus mvar_LeadV2Status;
        private ECGStatus mvar_LeadV3Status;
        private ECGStatus mvar_LeadV4Status;
        private ECGStatus mvar_LeadV5Status;
        private ECGStatus mvar_LeadV6Status;
        private LEADS mvar_LeadID;
        private int _NibpPress;
        private int _EcgNF;
        private int _EcgMG;
        private int _EcgBL;
        private int _EcgARTF;
        private int _EcgMODE;
        private int _NibpType;
        private int _NibpMode;
        public event PBInitializedEventHandler PBInitialized;
        public event PBRunningEventHandler PBRunning;
        public event PBDisconnectedEventHandler PBDisconnected;
        public event PBStoppingEventHandler PBStopping;
        public event PBStoppedEventHandler PBStopped;
        public event PBErrorEventHandler PBError;
        public event NIBPReceivedEventHandler NIBPReceived;
        public event SPO2ReceivedEventHandler SPO2Received;
        public event TemperatureReceivedEventHandler TemperatureReceived;
        public event HRReceivedEventHandler HRReceived;
        public event OnLeadStatusEventHandler OnLeadIStatus;
        public event OnLeadStatusEventHandler OnLeadIIStatus;
        public event OnLeadStatusEventHandler OnLeadIIIStatus;
        public event OnLeadStatusEventHandler OnLeadVLStatus;
        public event OnLeadStatusEventHandler OnLeadVFStatus;
        public event OnLeadStatusEventHandler OnLeadVRStatus;
        public event OnLeadStatusEventHandler OnLeadV1Status;
        public event OnLeadStatusEventHandler OnLeadV2Status;
        public event OnLeadStatusEventHandler OnLeadV3Status;
        public event OnLeadStatusEventHandler OnLeadV4Status;
        public event OnLeadStatusEventHandler OnLeadV5Status;
        public event OnLeadStatusEventHandler OnLeadV6Status;
        public event LeadChangedEventHandler LeadChanged;
        /// <summary>
        /// Handler identifier passed to each Module1 call in InitializeHandler; it is read once
        /// when polling starts, so a change made during polling takes effect only on the next call.
        /// </summary>
        public byte SerPort;
        public bool BRecording_Wave;
        public Stream ECGStream;
        public MemoryStream RecordStream;
        public VpbNum N_T1;
        public VpbNum N_T2;
        public VpbNum N_SPO2;
        public VpbNum N_NIBP_SYS;
        public VpbNum N_NIBP_MEAN;
        public VpbNum N_NIBP_DIA;
        public VpbNum N_NIBP_PULS;
        public VpbNum N_PP;
        public VpbNum N_HR;
        public VpbNum N_ESR;
        public VpbNum N_RR_C;
        public VpbNum N_RR_I;
        /// <summary>
        /// Culture of the thread that last called StartPB, reapplied to the calling thread by
        /// SetCurrentThreadCulture.
        /// </summary>
        public System.Globalization.CultureInfo _Culture;

        /// <summary>
        /// Same steps as StopPB. Does nothing while NotInitialized, so disposing an idle instance
        /// raises no event.
        /// </summary>
        private void Destroy()
        {
            if (this._LastPBStatus != PBStatus.NotInitialized)
            {
                this._StopRequested = true;
                this.SetStatus(PBStatus.Stopping);
                PBStoppingEventHandler pbStoppingEvent = this.PBStopping;
                if (pbStoppingEvent != null)
                {
                    pbStoppingEvent();
                }
            }
        }

        /// <summary>
        /// Read without any lock; it can change between two reads, since StartPB and StopPB set it
        /// on the caller's thread while the worker is running.
        /// </summary>
        public PBStatus Status
        {
            get
            {
                return this._LastPBStatus;
            }
        }

        public void StartPB()
        {
            // Both flags are cleared before the status check, so calling StartPB while a worker
            // already exists still cancels a pending stop or reset request.
            this._StopRequested = false;
            this._ResetRequested = false;
            Debug.WriteLine("StartPB()", "IXSARA2");
            // Captured on the caller's thread and stored before the worker thread starts, so the
            // worker can adopt it through SetCurrentThreadCulture.
            this._Culture = Thread.CurrentThread.CurrentCulture;
            // Any status other than NotInitialized, Stopping included, only produces a log line; a
            // fresh start needs the status to be NotInitialized again.
            if (this._LastPBStatus != PBStatus.NotInitialized)
            {
                Debug.WriteLine("_AcquireDataThread thread is already running", "IXSARA2");
            }
            else
            {
                Debug.WriteLine("_AcquireDataThread = NULL, starting new thread", "IXSARA2");
                // Set before Start, so a second StartPB on the same thread sees a status other
                // than NotInitialized and doesn't launch a second worker.
                this.SetStatus(PBStatus.Initializing);
                this._AcquireDataThread = new Thread(new ThreadStart(this.InitializeAndRun));
                this._AcquireDataThread.Name = "InitializeAndRun";
                this._AcquireDataThread.Start();
            }
        }

        /// <summary>
        /// Asks the worker to stop without waiting for it: sets the flag, moves to Stopping and
        /// raises PBStopping synchronously on the caller's thread. From NotInitialized it does
        /// nothing and raises nothing.
        /// </summary>
        public void StopPB()
        {
            if (this._LastPBStatus != PBStatus.NotInitialized)
            {
                this._StopRequested = true;
                this.SetStatus(PBStatus.Stopping);
                // The delegate is copied to a local before the null check, so a handler removed by
                // another thread between the check and the call can't leave a null to invoke; the
                // same pattern is used for every event here.
                PBStoppingEventHandler pbStoppingEvent = this.PBStopping;
                if (pbStoppingEvent != null)
                {
                    pbStoppingEvent();
                }
            }
        }
        ///<summary>
        ///重置监护仪ERROR_STATE
        ///</summary>
        public void ResetPB()
        {
            // The status is read once into a local, so both checks test the same value even if
            // another thread changes it in between.
            PBStatus t = _LastPBStatus;
            if (t != PBStatus.NotInitialized)
            {
                // While Stopping the request is ignored and the flag stays clear.
                if (t != PBStatus.Stopping)
                {
                    _ResetRequested = true;
                }
            }
        }

        /// <summary>
        /// The only place that writes _LastPBStatus; each transition is also logged to the debug
        /// output.
        /// </summary>
        private void SetStatus(PBStatus status)
        {
            this._LastPBStatus = status;
            Debug.WriteLine(string.Format("SetStatus={0}", status), "IXSARA2");
        }

        /// <summary>
        /// Copies both the UI culture and the formatting culture captured by StartPB onto whichever
        /// thread calls it, so StartPB must have run first.
        /// </summary>
        private void SetCurrentThreadCulture()
        {
            Thread.CurrentThread.CurrentUICulture = this._Culture;
            Thread.CurrentThread.CurrentCulture = this._Culture;
        }

        /// <summary>
        /// Polls the handler on SerPort until one of four outcomes: _run or _init returns true; a
        /// failed reset returns false and raises PBError; 15 passes without success return false
        /// and raise PBError; a stop request returns false and raises no event.
        /// </summary>
        private bool InitializeHandler()
        {
            byte serPort = this.SerPort;
            // Each pass that doesn't return subtracts one try, so the 15th such pass brings the
            // count to 0 and fails. A pass in any state other than _run, _init or _stop uses a try
            // at once, with no pause before the next poll.
            int num = 15;
            Debug.WriteLine("InitializeHandler()", "IXSARA2");
            PBErrorEventHandler pbErrorEventHandler;
            while (!this._StopRequested)
            {
                tHandlerState handlerState = Module1.GetHandlerState(serPort);
                if (handlerState == tHandlerState._run)
                {
                    Debug.WriteLine("InitializeHandler() GetHandlerState() returned _run", "IXSARA2");
                    return true;
                }
                if (handlerState == tHandlerState._init)
                {
                    Debug.WriteLine("InitializeHandler() GetHandlerState() returned _init", "IXSARA2");
                    return true;
                }
                // From _stop the handler is reset and, after a 250 ms pause, initialized again.
                // The InitHandler result is only logged; whether it worked is judged by the state
                // read on the next pass.
                if (handlerState == tHandlerState._stop)
                {
                    Debug.WriteLine("InitializeHandler() GetHandlerState() returned _stop. Trying reset", "IXSARA2");
                    // A nonzero return is treated as failure and ends polling at once, whatever
                    // tries remain.
                    uint Err = Module1.ResetHandler(serPort);
                    if (Err != 0)
                    {
                        Trace.WriteLine(string.Format("InitializeHandler() ResetHandler() could not reset handler. returned {0}", Err), "IXSARA2");
                        pbErrorEventHandler = this.PBError;
                        if (pbErrorEventHandler != null)
                        {
                            pbErrorEventHandler(PBErrorCode.CannotInitialize, "Unable to initialize the Vital Sign Monitor handler.");
                        }
                        return false;
                    }
                    Thread.Sleep(250);
                    uint result = Module1.InitHandler(serPort);
                    Debug.WriteLine(string.Format("IXSARA2.InitializeHandler() InitHandler() returned {0}", result));
                }
                // Reached after a successful reset and init as well as for any unmatched state.
                // For example, starting from 15, three _stop passes leave 12 tries.
                --num;
                Debug.WriteLine(string.Format("IXSARA2.InitializeHandler() {0} tries left", num));
                if (num <= 0)
                {
                    pbErrorEventHandler = this.PBError;
                    if (pbErrorEventHandler != null)
                    {
                        pbErrorEventHandler(PBErrorCode.CannotInitialize, "Unable to initialize the Vital Sign Monitor handler.");
                    }
                    return false;
                }
            }
            // Reached only when _StopRequested is set. The caller gets false just as on failure;
            // the two cases differ only in whether PBError was raised.
            return false;
        }

        public ECGStatus LeadIStatus
        {
            get
            {
                return this.mvar_LeadIStatus;
            }
            set
            {
                // The event is raised before the field is stored, so a handler that reads
                // LeadIStatus still sees the old status while the new one arrives as the third
                // argument. The second argument is the lead's numeric code, 10 here; assigning the
                // current value raises nothing.
                if (this.mvar_LeadIStatus != value)
                {
                    OnLeadStatusEventHandler leadIstatusEvent = this.OnLeadIStatus;
                    if (leadIstatusEvent != null)
                        leadIstatusEvent(this, 10, value);
                }
                this.mvar_LeadIStatus = value;
            }
        }

        public ECGStatus LeadIIStatus
        {
            get
            {
                return this.mvar_LeadIIStatus;
            }
            set
            {
                // Same pattern as LeadIStatus, with code 11 for lead II and 12 for lead III below.
                if (this.mvar_LeadIIStatus != value)
                {
                    OnLeadStatusEventHandler leadIistatusEvent = this.OnLeadIIStatus;
                    if (leadIistatusEvent != null)
                        leadIistatusEvent(this, 11, value);
                }
                this.mvar_LeadIIStatus = value;
            }
        }

        public ECGStatus LeadIIIStatus
        {
            get
            {
                return this.mvar_LeadIIIStatus;
            }
            set
            {
                if (this.mvar_LeadIIIStatus != value)
                {
                    OnLeadStatusEventHandler leadIiistatusEvent = this.OnLeadIIIStatus;
                    if (leadIiistatusEvent != null)
                        leadIiistatusEvent(this, 12, value);
                }
                this.mvar_LeadIIIStatus = value;
            }
        }

        public ECGStatus LeadVLStatus
        {
            get
            {
                return this.mvar_LeadVLStatus;
            }
            set
            {
                // The codes continue in declaration order: VL 13, VF 14 and VR 15, then V1 through
                // V6 as 16 through 21.
                if (this.mvar_LeadVLStatus != value)
                {
                    OnLeadStatusEventHandler leadVlstatusEvent = this.OnLeadVLStatus;
                    if (leadVlstatusEvent != null)
                        leadVlstatusEvent(this, 13, value);
                }
                this.mvar_LeadVLStatus = value;
            }
        }

        public ECGStatus LeadVFStatus
        {
            get
            {
                return this.mvar_LeadVFStatus;
            }
            set
            {
                if (this.mvar_LeadVFStatus != value)
                {
                    OnLeadStatusEventHandler leadVfstatusEvent = this.OnLeadVFStatus;
                    if (leadVfstatusEvent != null)
                        leadVfstatusEvent(this, 14, value);
                }
                this.mvar_LeadVFStatus = value;
            }
        }

        public ECGStatus LeadVRStatus
        {
            get
            {
                return this.mvar_LeadVRStatus;
            }
            set
            {
                if (this.mvar_LeadVRStatus != value)
                {
                    OnLeadStatusEventHandler leadVrstatusEvent = this.OnLeadVRStatus;
                    if (leadVrstatusEvent != null)
                        leadVrstatusEvent(this, 15, value);
                }
                this.mvar_LeadVRStatus = value;
            }
        }

        public ECGStatus LeadV1Status
        {
            get
            {
                return this.mvar_LeadV1Status;
            }
            set
            {
                if (this.mvar_LeadV1Status != value)
                {
                    OnLeadStatusEventHandler leadV1StatusEvent = this.OnLeadV1Status;
                    if (leadV1StatusEvent != null)
                        leadV1StatusEvent(this, 16, value);
                }
                this.mvar_LeadV1Status = value;
            }
        }

        public ECGStatus LeadV2Status
        {
            get
            {
                return this.mvar_LeadV2Status;
            }
            set
            {
                if (this.mvar_LeadV2Status != value)
                {
                    OnLeadStatusEventHandler leadV2StatusEvent = this.OnLeadV2Status;
                    if (leadV2StatusEvent != null)
                        leadV2StatusEvent(this, 17, value);
                }
                this.mvar_LeadV2Status = value;
            }
        }

        public ECGStatus LeadV3Status
        {
            get
            {
                return this.mvar_LeadV3Status;
            }
            set
            {
                if (this.mvar_LeadV3Status != value)
                {
                    OnLeadStatusEventHandler leadV3StatusEvent = this.OnLeadV3Status;
                    if (leadV3StatusEvent != null)
                        leadV3StatusEvent(this, 18, value);
                }
                this.mvar_LeadV3Status = value;
            }
        }

        public ECGStatus LeadV4Status
        {
            get
            {
                return this.mvar_LeadV4Status;
            }
            set
            {
                if (this.mvar_LeadV4Status != value)
                {
                    OnLeadStatusEventHandler leadV4StatusEvent = this.OnLeadV4Status;
                    if (leadV4StatusEvent != null)
                        leadV4StatusEvent(this, 19, value);
                }
                this.mvar_LeadV4Status = value;
            }
        }

        public ECGStatus LeadV5Status
        {
            get
            {
                return this.mvar_LeadV5Status;
            }
            set
            {
                if (this.mvar_LeadV5Status != value)
                {
                    OnLeadStatusEventHandler leadV5StatusEvent = this.OnLeadV5Status;
                    if (leadV5StatusEvent != null)
                        leadV5StatusEvent(this, 20, value);
                }
                this.mvar_LeadV5Status = value;
            }
        }

        public ECGStatus LeadV6Status
        {
            get
            {
                return this.mvar_LeadV6Status;
            }
            set
            {
                if (this.mvar_LeadV6Status != value)
                {
                    OnLeadStatusEventHandler leadV6StatusEvent = this.OnLeadV6Status;
                    if (leadV6StatusEvent != null)
                        leadV6StatusEvent(this, 21, value);
                }
                this.mvar_LeadV6Status = value;
            }
        }

        public LEADS LeadID
        {
            get
            {
                return this.mvar_LeadID;
            }
            set
            {
                // LeadChanged receives the new lead cast to int, and it is raised before
                // mvar_LeadID is updated; assigning the current lead raises nothing.
                if (this.mvar_LeadID != value)
                {
                    LeadChangedEventHandler leadChangedEvent = this.LeadChanged;
                    if (leadChangedEvent != null)
                        leadChangedEvent(this, (int)value);
                }
                this.mvar_LeadID = value;
            }
        }

        /// <summary>
        /// Only the disposing path does anything; with t false the call returns without touching
        /// state or raising events.
        /// </summary>
        protected virtual void Dispose([MarshalAs(UnmanagedType.U1)] bool t)
        {

            if (t)
                Destroy();
        }

        /// <summary>
        /// Disposal only requests a stop through Destroy and returns without waiting for the worker
        /// thread to end.
        /// </summary>
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }
    }
}
