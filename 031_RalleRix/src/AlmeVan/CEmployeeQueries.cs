/*
 * Declares the COM-imported CEmployeeQueries interface over _CEmployeeQueries; its CoClass
 * attribute makes `new CEmployeeQueries()` create CEmployeeQueriesClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using SyraLia;
using LormeVio;
using VBA;

namespace AlmeVan
{
    [CoClass(typeof(CEmployeeQueriesClass))]
    [Guid("E1100496-CC6E-485D-BF04-0734B8F19907")]
    [ComImport]
    public interface CEmployeeQueries : _CEmployeeQueries
    {
    }
}
