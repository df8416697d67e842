/*
 * Two enums, numbered from zero, list forced-update reasons and update types.
 */
namespace BRIRODOR.Update
{
    public enum ForcedUpdateReason
    {
        Urgent = 0,
        Scheduled = 1
    }

    public enum UpdateType
    {
        Live = 0,
        Test = 1,
        Beta = 2
    }
}
