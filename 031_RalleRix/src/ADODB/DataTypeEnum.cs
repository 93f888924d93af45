/*
 * Data type codes whose values do not follow declaration order. For example, adSmallInt is 2 while
 * adTinyInt is 16, and the char, binary and DB date codes sit from 128 up. Always convert by
 * value, never by position.
 */
using System;
using System.Runtime.InteropServices;

namespace ADODB
{
    public enum DataTypeEnum
    {
        /// <summary>
        /// adEmpty, 0, is the default Type of _Command.CreateParameter.
        /// </summary>
        adEmpty = 0,
        adTinyInt = 16,
        adSmallInt = 2,
        adInteger = 3,
        adBigInt = 20,
        adUnsignedTinyInt = 17,
        adUnsignedSmallInt = 18,
        adUnsignedInt = 19,
        adUnsignedBigInt = 21,
        adSingle = 4,
        adDouble = 5,
        adCurrency = 6,
        adDecimal = 14,
        adNumeric = 131,
        adBoolean = 11,
        adError = 10,
        adUserDefined = 132,
        adVariant = 12,
        adIDispatch = 9,
        adIUnknown = 13,
        adGUID = 72,
        adDate = 7,
        adDBDate = 133,
        adDBTime = 134,
        adDBTimeStamp = 135,
        adBSTR = 8,
        adChar = 129,
        adVarChar = 200,
        adLongVarChar = 201,
        adWChar = 130,
        adVarWChar = 202,
        adLongVarWChar = 203,
        adBinary = 128,
        adVarBinary = 204,
        adLongVarBinary = 205,
        adChapter = 136,
        adFileTime = 64,
        adPropVariant = 138,
        adVarNumeric = 139,
        /// <summary>
        /// adArray is 8192, a single high bit, distinct from every other code here.
        /// </summary>
        adArray = 8192,
    }
}
