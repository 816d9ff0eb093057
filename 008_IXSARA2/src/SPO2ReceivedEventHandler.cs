/*
 * Signature for handlers receiving SPO2 and PP values as Int16, with one SPO2Status for both.
 */
using System;

namespace IXSARA2
{
    public delegate void SPO2ReceivedEventHandler(Int16 SPO2, Int16 PP, SPO2Status status);
}
