namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.MasterData
{
    /// <summary>
    /// Both is 3, which lets one range cover odd and even house numbers together.
    /// </summary>
    public enum HouseNumberRangeType
    {
        /// <summary>
        /// 1 is odd
        /// </summary>
        Odd = 1,

        /// <summary>
        /// 2 is even
        /// </summary>
        Even = 2,

        /// <summary>
        /// 3 is odd and even
        /// </summary>
        Both = 3
    }
}
