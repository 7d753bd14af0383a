/*
 * Gender values that Person.Sex holds and that the form picks from.
 */
namespace XMLSerialization_VB
{
    public enum Gender
    {
        Male = 0,
        Female = 1,
    }
}
