/*
 * Parameterless handler signature, so handlers get no sender or status data with the notice.
 */
namespace IXSARA2
{
    public delegate void PBStoppingEventHandler();
}
