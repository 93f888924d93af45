/*
 * Parameter directions; adParamInput, 1, is the default Direction of CreateParameter.
 */
using System;
using System.Runtime.InteropServices;

namespace ADODB
{
    public enum ParameterDirectionEnum
    {
        adParamUnknown = 0,
        adParamInput = 1,
        adParamOutput = 2,
        adParamInputOutput = 3,
        adParamReturnValue = 4,
    }
}
