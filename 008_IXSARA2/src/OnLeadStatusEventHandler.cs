/*
 * Signature for handlers receiving the sender, a lead's ID and its ECGStatus, such as LeadOff or
 * LeadWicked.
 */
namespace IXSARA2
{
    public delegate void OnLeadStatusEventHandler(object sender, int leadID, ECGStatus state);


}
