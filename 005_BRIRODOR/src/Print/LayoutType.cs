namespace BRIRODOR.Print
{
    /// <summary>
    /// Values are explicit, so stored or exchanged numbers keep their meaning; NotSet is 3, not the
    /// default 0.
    /// </summary>
    public enum LayoutType
    {
        L2x2 = 0,
        L4x1 = 1,
        NotA4 = 2,
        NotSet = 3,
        // The A4 printer types of FrmListForPrint2; None is the unset field value 0.
        None = 0,
        A4 = L2x2,
        A4_K = L4x1,
        CSVOnly = NotA4
    }
}
