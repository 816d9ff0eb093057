#region Using directives


#endregion

namespace IXSARA2
{
    /// <summary>
    /// Various States of Temperature Module
    /// </summary>
    public enum TemperatureStatus
    {
        /// <summary>
        /// Temperature module has no valid data - reason unknown
        /// </summary>
        Unknown = -1,
         /// <summary>
        /// Temperature module has no valid data - temperature is out of range - underflow - not normal
        /// </summary>
        OutOfRangeUnderflow = 2,
        /// <summary>
        /// Temperature module has no valid data - temperature is out of range - overflow - too high for a human
        /// </summary>
       OutOfRangeOverflow = 3,
        /// <summary>
        /// temperature module has no valid data - temperature sensor is not OK - probe is not inserted correctly
        /// </summary>
        SensoreOff = 1,
         /// <summary>
        /// Temperature module has no valid data - there is a abnormal condition
        /// </summary>
        GeneralFailure = 4,
        /// <summary>
        /// valid data - everything is fine
        /// </summary>
        Data = 0,
        /// <summary>
        /// Temperatur Modul t ausgesteckt
        /// </summary>
    	NoModule = 9

    }
}
