namespace BRIRODOR
{
    /// <summary>
    /// Numeric values may be stored, so they must not be renumbered.
    /// </summary>
    public enum ZoneType
    {
        NotSelected = 0, 
        Domestic = 1,
        HU_SK = 2, 
        EE = 3,
        EF = 4, 
        EK = 5, 
        EU = 6,
        NonEU = 7,
        // The names the VB forms and Holidays use for the same zones.
        National = HU_SK,
        euro = EE,
        eurobusiness = EF,
        interlines = EK
    }
}
