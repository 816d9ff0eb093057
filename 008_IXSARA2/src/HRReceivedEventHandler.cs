/*
 * Signature for handlers receiving a heart rate as Int16 and its HRStatus, where Data (0) marks a
 * valid value.
 */
using System;

namespace IXSARA2
{
    public delegate void HRReceivedEventHandler(Int16 Value, HRStatus status);
}
