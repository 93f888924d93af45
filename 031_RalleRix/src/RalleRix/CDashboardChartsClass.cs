/*
 * Gives .NET code a foreach-capable view of a COM collection of dashboard charts. Its only own
 * member is GetEnumerator, whose marshaler adapts the COM enumerator. CDashboardUtilsClass can
 * hand such a collection back through its Charts parameter.
 */
namespace RalleRix {
    using System;
    using System.Runtime.InteropServices;
    using System.Collections; // For IEnumerable
    
    
    /// <summary>
    /// The type is read-only from here because it exposes enumeration only, with no add or remove
    /// members.
    /// </summary>
    [ComImport()]
    [Guid("0CF7C1EE-A674-4255-9E5A-D027E5C1368D")]
    [TypeLibType(((short)(2)))]
    [ClassInterface(ClassInterfaceType.None)]
    public class CDashboardChartsClass : _CDashboardCharts, CDashboardCharts, IEnumerable {
        
        // Methods
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}
