/*
 * Update criteria codes 0 to 3. The key-only criterion is 0 and timestamp is 3.
 */
namespace ADODB
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("0000054A-0000-0010-8000-00AA006D2EA4")]
    public enum ADCPROP_UPDATECRITERIA_ENUM
    {
        adCriteriaAllCols = 1,
        adCriteriaKey = 0,
        adCriteriaTimeStamp = 3,
        adCriteriaUpdCols = 2
    }
}
