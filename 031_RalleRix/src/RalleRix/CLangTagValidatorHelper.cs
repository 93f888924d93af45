/*
 * COM interface over _CLangTagValidatorHelper that adds no members of its own; because of the
 * CoClass attribute, new CLangTagValidatorHelper() creates a CLangTagValidatorHelperClass, and
 * every call goes through _CLangTagValidatorHelper.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;
using RalleRix;
using GarnoVo;
using BelraRen;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices.ComTypes;

namespace RalleRix
{
    [CoClass(typeof(CLangTagValidatorHelperClass))]
    [Guid("28388798-292E-40F3-AB67-0BA088DB6093")]
    [ComImport]
    public interface CLangTagValidatorHelper : _CLangTagValidatorHelper
    {
    }
}
