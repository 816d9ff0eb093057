namespace IXSARA2
{
    /// <summary>
    /// Represents states of the SPO2 Module
    /// </summary>
    public enum SPO2Status
    {
        /// <summary>
        /// Unknown - reason unknown
        /// </summary>
        Unknown = -1,
        /// <summary>
        /// a low perfusion was detected
        /// </summary>
        LowPerfusion = 1,
        /// <summary>
        /// The sensor is still seeking a pulse. This has the same value as in HRStatus, with
        /// SensorOff as 3.
        /// </summary>
        PulseSearching = 2,

        /// <summary>
        /// There is no Pulse Sensor connected to patient
        /// </summary>
        NoSensorConnected = 4,
        /// <summary>
        /// Sensor is detached off patient and cannot supply valid data
        /// </summary>
        SensorOff = 3,
        /// <summary>
        /// Data OK, valid 
        /// </summary>
        Data = 0,
        /// <summary>
        /// SO2 Modul ausgesteckt
        /// </summary>
        NoModule = 9,
        // The names the Home Unit uses for the same states.
        ReadingGood = Data, OK = Data, NoSignal = SensorOff, ErrorOxiSpotError = Unknown
    }
}
