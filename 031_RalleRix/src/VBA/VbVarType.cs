/*
 * Variant type codes matching COM VARTYPE numbers for scalar types.
 */
using System;
using System.Runtime.InteropServices;

namespace VBA
{
    public enum VbVarType
    {
        vbEmpty = 0,
        vbNull = 1,
        vbInteger = 2,
        vbLong = 3,
        vbSingle = 4,
        vbDouble = 5,
        vbCurrency = 6,
        vbDate = 7,
        vbString = 8,
        vbObject = 9,
        vbError = 10,
        vbBoolean = 11,
        vbVariant = 12,
        vbDataObject = 13,
        vbDecimal = 14,
        vbByte = 17,
        vbLongLong = 20,
        vbUserDefinedType = 36,
        /// <summary>
        /// vbArray is added to an element code: an array of vbString reports 8192 + 8 = 8200.
        /// </summary>
        vbArray = 8192,
    }
}
