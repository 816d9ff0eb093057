namespace IXSARA2
{
    /// <summary>
    /// States of the monitor link. The values are implicit, running from Stopped as 0 up to
    /// Stopping as 4.
    /// </summary>
    public enum PBStatus
    {
        Stopped,
        Initializing,
        Running,
        Disconnected,
        Stopping,
        // Before StartPB and after PBStopped: the same idle state as Stopped.
        NotInitialized = Stopped
    }


    /// <summary>
    /// Kinds of error passed to PBErrorEventHandler, with UnknownError as the default 0.
    /// </summary>
    public enum PBErrorCode
    {
        UnknownError,
        CannotInitialize,
        DataOverflow
    }


}
