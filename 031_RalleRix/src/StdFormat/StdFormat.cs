using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace StdFormat
{
    /// <summary>
    /// fmtDayUseSystem is 0 and defers to the system setting, so fmtSunday is 1 and fmtSaturday is
    /// 7.
    /// </summary>
    [Guid("91F625B0-9C13-11D0-9484-00A0C91110ED")]
    public enum FirstDayOfWeek
    {
        fmtDayUseSystem,
        fmtSunday,
        fmtMonday,
        fmtTuesday,
        fmtWednesday,
        fmtThursday,
        fmtFriday,
        fmtSaturday
    }

    [Guid("91F625B1-9C13-11D0-9484-00A0C91110ED")]
    public enum FirstWeekOfYear
    {
        fmtWeekUseSystem,
        fmtFirstJan1,
        fmtFirstFourDays,
        fmtFirstFullWeek
    }

    [Guid("D23CBFF0-9010-11D0-9484-00A0C91110ED")]
    public enum FormatType
    {
        fmtGeneral,
        fmtCustom,
        fmtPicture,
        fmtObject,
        fmtCheckbox,
        fmtBoolean,
        fmtBytes
    }

    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
    [ComImport]
    [Guid("6C51B910-900B-11D0-9484-00A0C91110ED")]
    public interface IStdDataFormatDisp : IDataFormatDisp
    {
        /// <summary>
        /// SpecialName together with the shared DispId 3 joins get_TrueValue and set_TrueValue into
        /// one property, and new hides the members of the same name inherited from IDataFormatDisp.
        /// </summary>
        [DispId(3)]
        [SpecialName]
        [return: MarshalAs(UnmanagedType.Struct)]
        new object get_TrueValue();

        /// <summary>
        /// The value is passed by reference and marshalled as a VARIANT, so any type fits.
        /// </summary>
        [DispId(3)]
        [SpecialName]
        new void set_TrueValue([MarshalAs(UnmanagedType.Struct), In] ref object pvar);

        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [SpecialName]
        new object get_FalseValue();

        [DispId(4)]
        [SpecialName]
        new void set_FalseValue([MarshalAs(UnmanagedType.Struct), In] ref object pvar);

        [SpecialName]
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.Struct)]
        new object get_NullValue();

        [DispId(5)]
        [SpecialName]
        new void set_NullValue([MarshalAs(UnmanagedType.Struct), In] ref object pvar);
    }

    /// <summary>
    /// Because this is a pure IDispatch interface, events arrive through Invoke by DispId, and 1, 2
    /// and 3 must match the source object.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
    [Guid("C2F13ED0-91B0-11D0-9484-00A0C91110ED")]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IStdDataFormatEvents
    {
        [DispId(1)]
        void Format([MarshalAs(UnmanagedType.Interface), In] StdDataValue DataValue);

        [DispId(2)]
        void UnFormat([MarshalAs(UnmanagedType.Interface), In] StdDataValue DataValue);

        [DispId(3)]
        void Changed();
    }
}
