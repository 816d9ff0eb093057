namespace IXSARA2
{
    /// <summary>
    /// The ECG leads by the ids the lead events and LeadID carry (10 = I .. 21 = V6).
    /// </summary>
    public enum LEADS
    {
        I = 10, II, III, VL, VF, VR, V1, V2, V3, V4, V5, V6
    }
}
