/*
 * Forwards three calls to a COM object created from this GUID; two are keyed by a
 * DynaOfficeAddInEnum value, and GetMajorVersion returns a BSTR as a .NET string.
 */
namespace ValraTro
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("B1EB98BD-2A21-4035-8FC9-11B8501FC1B6")]
    [TypeLibTypeAttribute(((short)(2)))]
    [ComImportAttribute()]
    public class COfficeAddInRegClass : _COfficeAddInReg, COfficeAddInReg
    {
        /// <summary>
        /// Omitted flags all send false; Cancel is in/out, so a flag set on the COM side is written
        /// back to the caller's variable.
        /// </summary>
        [DispIdAttribute(1610809344)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void RegisterOfficeAddIn([In()] DynaOfficeAddInEnum Addin, [In()] [Optional()] [DefaultParameterValue(false)] bool Unregister, [In()] [Out()] [Optional()] [DefaultParameterValue(false)] ref bool Cancel, [In()] bool CheckForProcess = false, [In()] bool ShowMessage = false);

        [DispIdAttribute(1610809352)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool CanUseAddin([In()] DynaOfficeAddInEnum Addin);

        [DispIdAttribute(1610809357)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern string GetMajorVersion();
    }
}
