/*
 * Units for an amount, covering mass, volume and countable pieces, numbered 1 to 9.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations
{
    public enum AmountUnit
    {
        kg = 1,
        g = 2,
        l = 3,
        ml = 4,
        pcs = 5,
        block = 6,
        roll = 7,
        mg = 8,
        sheet = 9
    }
}
