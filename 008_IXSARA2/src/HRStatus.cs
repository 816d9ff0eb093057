namespace IXSARA2
{
    /// <summary>
    /// Represents states of the Heart Rate Module
    /// </summary>
    public enum HRStatus
    {
        /// <summary>
        /// Unknown - reason unknown
        /// </summary>
        Unknown = -1,
        /// <summary>
        /// Shares its numbering with SPO2Status, so 1 to 4 and 9 mean the same condition in both
        /// enums.
        /// </summary>
        LowPerfusion = 1,
        /// <summary>
        /// The sensor is still seeking a pulse, so there is no valid reading yet.
        /// </summary>
        PulseSearching = 2,
        SensorOff = 3,
        /// <summary>
        /// There is no Pulse Sensor connected to patient
        /// </summary>
        NoSensorConnected = 4,
        /// <summary>
        /// Data OK, valid 
        /// </summary>
        Data = 0,
        /// <summary>
        /// SO2 Modul t ausgesteckt
        /// </summary>
        NoModule = 9,
        // The names the Home Unit uses for the same states.
        ReadingGood = Data, OK = Data, ErrorNoSignal = SensorOff, ErrorReadingError = Unknown
    }

}
