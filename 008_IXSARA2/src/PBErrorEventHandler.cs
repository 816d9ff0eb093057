/*
 * Signature for handlers receiving a PBErrorCode, such as CannotInitialize or DataOverflow, with a
 * message string.
 */
namespace IXSARA2
{
    public delegate void PBErrorEventHandler(PBErrorCode errorCode, string message);
}
