/*
 * Same nine units, with the same numbers 1 to 9 as LabelOperations.AmountUnit.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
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
