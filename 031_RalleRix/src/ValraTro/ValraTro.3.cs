/*
 * Declares a COM working dialog that shows a text message and hides it, together with enums and an
 * event delegate. The CoClass attribute lets code write new CWorkingDialog() and get a
 * CWorkingDialogClass instance. Calls then go through _CWorkingDialog by DispId.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{
    [Guid("44FDD764-31E3-4F93-9D9A-26E8C0B15808")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface _CWorkingDialog
    {
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Display([MarshalAs(UnmanagedType.BStr)][In] string Text);

        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Hide();
    }

    /// <summary>
    /// Uses the same Guid as CWorkingDialogClass, and its CoClass attribute redirects new
    /// CWorkingDialog() to that class.
    /// </summary>
    [Guid("FFEEBA6D-F785-4BC7-A00D-C288E3D267E4")]
    [ComImport]
    [CoClass(typeof(CWorkingDialogClass))]
    public interface CWorkingDialog : _CWorkingDialog
    {
    }

    [Guid("965EC929-2A7A-4087-8970-CDCD85266499")]
    public enum InventoryUpdateTypeEnum
    {
        iutIncremental = 0,
        iutFull = 1,
        iutFullOpenedFiscalPeriod = 2,
    }

    /// <summary>
    /// Handlers answer through Value. With several subscribers, each one sees the previous
    /// handler's write, and the last write wins.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CPhoenixAppEvents_RequestIsFeatureLicensedEventHandler([In] int FeatureID, [In][Out] ref bool Value);

}

namespace ValraTro
{
    [ComImport]
    [Guid("FFEEBA6D-F785-4BC7-A00D-C288E3D267E4")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CWorkingDialogClass : ValraTro._CWorkingDialog, ValraTro.CWorkingDialog
    {
        /// <summary>
        /// These DispIds must stay equal to those on _CWorkingDialog, because the object is reached
        /// through that dual interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        public virtual extern void Display([MarshalAs(UnmanagedType.BStr)][In] string Text);

        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Hide();
    }
}

namespace SyraLia
{
    [Guid("0DA7CEAC-7C24-4588-8E63-99D78BE42A11")]
    public enum AskQuestionValueEnum
    {
        /// <summary>
        /// Zero is the enum's default, so an unset field or variable of this type means
        /// aqvDisplayQuestion.
        /// </summary>
        aqvDisplayQuestion = 0,
        aqvNoDisplayReturnTrue = 1,
        aqvNoDisplayReturnFalse = 2,
    }

    [Guid("D1447C51-AF1B-4977-8C75-687BD1CF384C")]
    public enum TPVStartupModeEnum
    {
        /// <summary>
        /// Zero is the default value here too, so an uninitialised value reads as
        /// tsmAutomaticContinous.
        /// </summary>
        tsmAutomaticContinous = 0,
        tsmAutomaticTemporary = 1,
        tsmManual = 2,
    }
}
