/*
 * Signature for handlers told a lead changed, given the sender and the lead's Int32 ID.
 */
using System;

namespace IXSARA2
{
    public delegate void LeadChangedEventHandler(object sender, Int32 leadID);
}
