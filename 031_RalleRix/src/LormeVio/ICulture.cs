/*
 * COM interface ICulture over _ICulture; new ICulture() creates an ICultureClass object through
 * CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(ICultureClass))]
    [Guid("8D632627-A5E7-4051-BDBC-25306D420FEF")]
    [ComImport]
    public interface ICulture : _ICulture
    {
    }
}
