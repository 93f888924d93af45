/*
 * Wraps a COM warehouse-update component that also acts as an _ISyncAction. It offers two Execute
 * overloads, which C# tells apart by their argument types. All bodies are extern and run in the
 * component.
 */
namespace ValraTro
{
    using RalleRix;
    using LormeVio;
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("292A261D-C6DE-41A2-BADC-C758CB20F919"), TypeLibType((short) 2), ClassInterface((short) 0), ComImport]
    public class CUpdateWarehouseClass : _CUpdateWarehouse, CUpdateWarehouse, _ISyncAction
    {
        /// <summary>
        /// This overload takes parameter-editor objects by value. The one taking ref IProgress
        /// belongs to _ISyncAction.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030001)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] CParamEditorParameters Parameters, [In, MarshalAs(UnmanagedType.Interface)] CParamEditorParameter WarehouseIDParameter);
        /// <summary>
        /// The warehouse id is sent as a plain int.
        /// </summary>
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SetDefaultWarehouse([In] int ExWarehouseId);
        /// <summary>
        /// This overload has no DispId and is bound through _ISyncAction. Progress is passed by
        /// reference, so the caller must supply a variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([MarshalAs(UnmanagedType.Interface), In, Out] ref IProgress Progress);
        /// <summary>
        /// Also belongs to _ISyncAction. The flag is marshaled as a COM boolean.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern void OnSynchronize(bool showQuestion);
    }
}
