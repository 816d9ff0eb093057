namespace IXSARA2
{
    /// <summary>
    /// Represents the different states of the ECG Module
    /// </summary>
    public enum ECGStatus
    {
        /// <summary>
        /// ECG module has no valid data - reason unknown
        /// </summary>
        Unknown = -1,
        /// <summary>
        /// ECG module has no valid data -lead cable to ECG module is impacted
        /// </summary>
        CableOff = 1,
        /// <summary>
        /// a certain lead is off the patient - data invalid
        /// </summary>
        LeadOff = 2,
        /// <summary>
        /// ECG Data due to error or newly plugged in
        /// </summary>
        ECGReset = 3,
        /// <summary>
        /// a certain lead is wiked - data invalid
        /// </summary>
        LeadWicked = 4,
        /// <summary>
        /// ECG ist am Patienten angeschlossen.
        /// </summary>
        Data = 0,
        /// <summary>
        /// ECG Modul t ausgesteckt
        /// </summary>
        NoModule = 9
    }
}
