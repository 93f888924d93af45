/*
 * Holds recordset types as short constants in an abstract class, so they stay typed short without
 * casts.
 */
namespace VBRUN
{
    public abstract class RecordsetTypeConstants
    {
        public const short vbRSTypeDynaset = 1;
        public const short vbRSTypeSnapShot = 2;
        public const short vbRSTypeTable = 0;
    }
}
