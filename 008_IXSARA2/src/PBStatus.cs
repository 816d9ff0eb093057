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
        Stopping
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
