#pragma warning disable 1591

namespace EvmeVio
{
    using System.Runtime.InteropServices;
    using System;
    
    /// <summary>
    /// Shares its GUID with _CConflicts and adds IEnumerable, so new CConflicts() creates
    /// CConflictsClass and foreach works on the result.
    /// </summary>
    [System.Runtime.InteropServices.CoClassAttribute(typeof(CConflictsClass))]
    [System.Runtime.InteropServices.Guid("DDC7E1AD-685F-4623-BADA-48402352BCCE")]
    public interface CConflicts : _CConflicts, System.Collections.IEnumerable
    {
    }
    
    /// <summary>
    /// Dual interface; declaration order sets the vtable slots, so the members must stay in this
    /// order for early-bound calls to hit the right method.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("DDC7E1AD-685F-4623-BADA-48402352BCCE")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _CConflicts : System.Collections.IEnumerable
    {
        
        /// <summary>
        /// Takes the conflict object as a COM interface passed by value, so unlike the column
        /// collection's Add the caller's reference is never replaced.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Add([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(UnmanagedType.Interface)] CConflict Value);

        /// <summary>
        /// Index is a plain 32-bit int, not a VARIANT, so only numeric positions can be passed;
        /// whether counting starts at 0 or 1 is up to the component.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Remove([System.Runtime.InteropServices.InAttribute()] int Index);

        /// <summary>
        /// DispId -4 with the enumerator marshaler turns the component's IEnumVARIANT into an
        /// IEnumerator for foreach; new hides the inherited IEnumerable method so this slot belongs
        /// to the interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Clear();
    }
    
    /// <summary>
    /// Shares its GUID with _CEventParam, declared further down; C# resolves type names regardless
    /// of their order in the file.
    /// </summary>
    [System.Runtime.InteropServices.CoClassAttribute(typeof(CEventParamClass))]
    [System.Runtime.InteropServices.Guid("59E67BC3-A91F-4C40-961C-E25F61C243D6")]
    public interface CEventParam : _CEventParam
    {
    }
    
    /// <summary>
    /// Shares its GUID with _CEventParams, so new CEventParams() creates CEventParamsClass.
    /// </summary>
    [System.Runtime.InteropServices.CoClassAttribute(typeof(CEventParamsClass))]
    [System.Runtime.InteropServices.Guid("7737DB7F-B8F4-4F0C-B9D4-CA9FC69A1476")]
    public interface CEventParams : _CEventParams
    {
    }
    
    /// <summary>
    /// Creatable wrapper for the conflict collection with no class interface of its own; members
    /// are reached through _CConflicts, whose DispIds it repeats.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("67C861C5-DC0D-436D-BF3F-79E1CE32F6B0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class CConflictsClass : _CConflicts, CConflicts, System.Collections.IEnumerable
    {
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Add([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(UnmanagedType.Interface)] CConflict Value);

        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Remove([System.Runtime.InteropServices.InAttribute()] int Index);

        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();

        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Clear();
    }
    
    /// <summary>
    /// Creatable wrapper for the parameter collection; it declares Add, Remove, Exists and the
    /// enumerator, but no Clear, unlike CConflictsClass.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("151CC91F-C5C2-4745-8223-1A3B53F2D425")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class CEventParamsClass : _CEventParams, CEventParams, System.Collections.IEnumerable
    {
        
        /// <summary>
        /// Name goes in as a BSTR; Value is a VARIANT passed by reference in both directions, so
        /// the caller's object may hold something different after the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Add(
                 [System.Runtime.InteropServices.InAttribute()]
                 [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] 
                 string Name, 
                 [System.Runtime.InteropServices.InAttribute()]
                 [System.Runtime.InteropServices.OutAttribute()]
                 [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] 
                 ref object Value);

        /// <summary>
        /// Index is a ref VARIANT, so the caller chooses its type, and the value is marshaled back
        /// after the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Remove(
                    [System.Runtime.InteropServices.InAttribute()]
                    [System.Runtime.InteropServices.OutAttribute()]
                    [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] 
                    ref object Index);

        /// <summary>
        /// Takes the same ref VARIANT index as Remove and returns a bool, so one argument can be
        /// tested with Exists and then passed to Remove.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool Exists(
                    [System.Runtime.InteropServices.InAttribute()]
                    [System.Runtime.InteropServices.OutAttribute()]
                    [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] 
                    ref object Index);

        /// <summary>
        /// Same DISPID_NEWENUM and custom marshaler as the interface, so foreach also works on a
        /// class reference.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Creatable wrapper for one parameter value, exposed only as three accessor methods rather
    /// than a C# property.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("7662A51D-B813-43DF-B583-146AA0D94345")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class CEventParamClass : _CEventParam, CEventParam
    {
        
        /// <summary>
        /// All three accessors share DispId 1745027072. Through IDispatch one id covers a
        /// property's get, put and putref, told apart by the invoke flags, while early-bound calls
        /// use three separate vtable slots in this order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027072)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object get_Value();

        /// <summary>
        /// let_Value is the put form that assigns a value; set_Value below is the putref form that
        /// assigns an object reference. p0 is a ref VARIANT, marshaled back after the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027072)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void let_Value(
                    [System.Runtime.InteropServices.InAttribute()]
                    [System.Runtime.InteropServices.OutAttribute()]
                    [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] 
                    ref object p0);

        /// <summary>
        /// Same DispId and parameter shape as let_Value; only the slot and the invoke kind differ.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027072)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void set_Value(
                    [System.Runtime.InteropServices.InAttribute()]
                    [System.Runtime.InteropServices.OutAttribute()]
                    [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] 
                    ref object p0);
    }

    /// <summary>
    /// avNone is 0, so default(AccessValueEnum) and any unset field read as avNone.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("B02521CA-7556-45E3-B82F-3D25AE6854A6")]
    public enum AccessValueEnum
    {
        
        avNone = 0,
        
        avAllowed = 1,
        
        avDenied = 2,
    }
    
    /// <summary>
    /// Three states: No at 0, Yes at 1 and NotAvailable at 2, so a plain bool test on the value
    /// cannot separate No from NotAvailable.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("A5075612-F300-4022-9D52-69918E26E063")]
    public enum AddonWebLinkStatus
    {
        
        No = 0,
        
        Yes = 1,
        
        NotAvailable = 2,
    }
    
    /// <summary>
    /// Numbering starts at 1, so default(AddonKind), which is 0, matches no named member, and a
    /// zero from the component equals none of these cases.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("1F40BFDE-0DC7-44A2-9A2F-68251B01B5BD")]
    public enum AddonKind
    {
        
        akExtensionModule = 1,
        
        akLanguageAddon = 2,
        
        akFeatureAddon = 3,
    }
    
    /// <summary>
    /// Its only member has the value 201; the number, not the name, is what the component sees.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("A69AA79C-A8E9-40D8-931B-F2DB0A384410")]
    public enum ApplicationEventsEnum
    {
        
        aeDataObjectChanged = 201,
    }
    
    /// <summary>
    /// aqvDisplayQuestion is 0 and therefore the default value; the other two members are 1 and 2.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("8061F24F-A75A-4974-8244-F0FD83E7070F")]
    public enum AskQuestionValueEnum
    {
        
        aqvDisplayQuestion = 0,
        
        aqvNoDisplayReturnTrue = 1,
        
        aqvNoDisplayReturnFalse = 2,
    }

    /// <summary>
    /// Dual interface for the parameter collection. Its GUID matches CEventParams, and its member
    /// order fixes the vtable, so Add, Remove, Exists and GetEnumerator must stay in this order.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.Guid("7737DB7F-B8F4-4F0C-B9D4-CA9FC69A1476")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _CEventParams : System.Collections.IEnumerable
    {
        /// <summary>
        /// Name is a BSTR and Value a VARIANT marshaled in and out, so the caller's object can be
        /// replaced on return.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Add(
                 [System.Runtime.InteropServices.InAttribute()]
                 [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] 
                 string Name, 
                 [System.Runtime.InteropServices.InAttribute()]
                 [System.Runtime.InteropServices.OutAttribute()]
                 [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] 
                 ref object Value);

        /// <summary>
        /// Index is a ref VARIANT whose type the caller chooses; it is marshaled back after the
        /// call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Remove(
                    [System.Runtime.InteropServices.InAttribute()]
                    [System.Runtime.InteropServices.OutAttribute()]
                    [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] 
                    ref object Index);

        /// <summary>
        /// Returns a bool for the given ref VARIANT index, using the same argument form as Remove.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool Exists(
                    [System.Runtime.InteropServices.InAttribute()]
                    [System.Runtime.InteropServices.OutAttribute()]
                    [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] 
                    ref object Index);

        /// <summary>
        /// DISPID_NEWENUM with the enumerator marshaler, so foreach works on the interface; new
        /// hides the inherited IEnumerable method.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Dual interface for one parameter; its GUID matches CEventParam, and its three accessors take
    /// consecutive vtable slots in declaration order.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.Guid("59E67BC3-A91F-4C40-961C-E25F61C243D6")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _CEventParam
    {
        
        /// <summary>
        /// Returns the VARIANT as object; the caller must check its runtime type, since the
        /// signature fixes none.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027072)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object get_Value();

        /// <summary>
        /// Put form of Value; p0 is a ref VARIANT, so the caller's object is updated on return.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027072)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void let_Value(
                    [System.Runtime.InteropServices.InAttribute()]
                    [System.Runtime.InteropServices.OutAttribute()]
                    [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] 
                    ref object p0);

        /// <summary>
        /// Putref form of Value, for object references; it shares the DispId and the ref VARIANT
        /// parameter with let_Value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027072)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void set_Value(
                    [System.Runtime.InteropServices.InAttribute()]
                    [System.Runtime.InteropServices.OutAttribute()]
                    [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] 
                    ref object p0);
    }
}
