/*
 * Parameterless handler signature, so handlers get no sender, status or reason with the notice.
 */
namespace IXSARA2
{
    public delegate void PBDisconnectedEventHandler();
}
