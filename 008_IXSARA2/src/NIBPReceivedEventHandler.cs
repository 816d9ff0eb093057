/*
 * Signature for handlers receiving systolic, diastolic, mean and pulse values together, with one
 * NIBPStatus for all four.
 */
using System;

namespace IXSARA2
{
    public delegate void NIBPReceivedEventHandler(Int16 systolic, Int16 diastolic, Int16 mean, Int16 puls, NIBPStatus status);
}
