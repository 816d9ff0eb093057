namespace IXSARA2
{
    /// <summary>
    /// Represents different states of the NIBP Module
    /// </summary>
    public enum NIBPStatus
    {
        /// <summary>
        /// No valid NIBP data, and the reason is unknown.
        /// </summary>
        Unknown = -1,
        /// <summary>
        /// NIBP module is switched off
        /// </summary>
        ModuleOff = 1,
        /// <summary>
        /// NIBP module is in error
        /// </summary>
        ModuleError = 2,
        /// <summary>
        /// NIBP module is measuring currently
        /// </summary>
        Measuring = 3,
        /// <summary>
        /// A measurement was started but did not finish, so no new values exist.
        /// </summary>
        MeasureAborted = 4,
        /// <summary>
        /// NIBP module has no cuff connected
        /// </summary>
        NoCuff = 5,
        /// <summary>
        /// NIBP module has no valid data until a complete measurment was done
        /// </summary>
        NoMeasureYetCompleted = 6,
        /// <summary>
        /// NIBP module tells that present signal is disturbed or too noisy.
        /// </summary>
        SignalDisturbed = 7,
        /// <summary>
        /// NIBP module tells that pressure is out of range
        /// </summary>
        PressureOutOfRange = 8,
        /// <summary>
        /// NIBP module fired a timeout error
        /// </summary>
        TimeExceeded = 9,
        /// <summary>
        /// Valid NIBP  Data
        /// </summary>
        Data = 0,
        // The names the Home Unit uses: an existing state where it is the same one, else its own.
        ReadingGood = Data, ReadingError = ModuleError, ReadyToRead = NoMeasureYetCompleted,
        ErrorPRG_ReadingNotComplete = MeasureAborted, MovementArtifactDetected = SignalDisturbed,
        Initializing = 10, ReadInProgress, InflationInProgress, DeflationInProgress, PulseNotDetected,
        ErrorBPNotEstablished, NIBPCanceled
    }
}
