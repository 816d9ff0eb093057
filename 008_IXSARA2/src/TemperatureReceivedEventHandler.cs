/*
 * Signature for handlers receiving a temperature as Int16 and its TemperatureStatus, where Data
 * (0) marks a valid value.
 */
using System;

namespace IXSARA2
{
    public delegate void TemperatureReceivedEventHandler(Int16 Value, TemperatureStatus status);
}
