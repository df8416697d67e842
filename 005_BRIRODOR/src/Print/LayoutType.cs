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
        NotSet = 3
    }
}
