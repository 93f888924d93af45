/*
 * Declares managed views of COM interfaces so that .NET code can call COM objects through them.
 * Each interface is tied to its COM counterpart by its Guid attribute. Methods marked MethodImpl
 * InternalCall with the Runtime code type have no managed body, so the runtime's COM interop layer
 * carries each call. Arguments cross as BSTRs, interface pointers or VARIANTs, as each MarshalAs
 * states. Several collection-style interfaces expose enumeration through dispatch ID -4, so
 * foreach works on them. The interfaces pass one another, sibling types such as ISection and
 * IAddon, and MSXML DOM types as parameters, so they are used together.
 */
namespace EvmeVio
{
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Windows.Forms;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Security;
    using System.Security.Permissions;
    using Microsoft.Win32;
    
    #pragma warning disable 108 // new keyword hiding
    #pragma warning disable 114 // new keyword hiding
    /// <summary>
    /// The Guid must equal the interface ID the COM object accepts in QueryInterface; otherwise
    /// casting a COM object to this interface throws InvalidCastException. For a COM-imported
    /// interface, declaration order fixes the vtable slot of each member, so members must not be
    /// reordered, inserted or removed.
    /// </summary>
    [ComImport(), Guid("9A0C100F-160D-414D-9831-4A472FB8C1B8"), TypeLibType(4304)]
    public interface _IAddonLoader
    {
        /// <summary>
        /// The file name goes out as a BSTR built for the call. The bool result uses the COM
        /// default VARIANT_BOOL marshalling.
        /// </summary>
        [DispId(0x60020001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool LoadFromFile([In, MarshalAs(UnmanagedType.BStr)] string Filename);
        
        /// <summary>
        /// The DOM document is passed in as an interface pointer, so the callee works on the
        /// caller's document rather than a serialized copy.
        /// </summary>
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool LoadFromDocument([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 Document);
        
        [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool LoadFromXML([In, MarshalAs(UnmanagedType.BStr)] string XML);
        
        /// <summary>
        /// Both the argument and the result cross as interface pointers to MSXML DOM elements.
        /// </summary>
        [DispId(0x60020004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement Serialize([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMElement Element);
        
        [DispId(0x60020005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ValidateXMLContents([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// This property has no DispId or MethodImpl attribute, yet its getter and setter still
        /// take the two vtable slots after ValidateXMLContents.
        /// </summary>
        IAddon Addon { get; set; }
    }
    
    /// <summary>
    /// DefaultMember("Item") matches the DispId(0) on Item, so late-bound callers that use the
    /// default member reach Item.
    /// </summary>
    [ComImport(), Guid("66277B3E-33C9-4E38-8E37-7D4E50850797"), DefaultMember("Item"), TypeLibType(4304)]
    public interface _IAddons : System.Collections.IEnumerable
    {
        /// <summary>
        /// Count is declared first, so its getter takes the first slot of this interface, ahead of
        /// Add.
        /// </summary>
        int Count { get; }
        /// <summary>
        /// Every parameter is in/out by reference, so the callee may write back into Item and the
        /// three VARIANTs. When a C# caller omits Key, Before or After, Type.Missing is sent, which
        /// COM sees as an absent optional argument.
        /// </summary>
        [DispId(0x60020001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Add(
            [In, Out, MarshalAs(UnmanagedType.Interface)] ref IAddon Item, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Struct)] ref object Before, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Struct)] ref object After
        );
        
        /// <summary>
        /// Index is a by-reference VARIANT, so any boxed value can be sent; which kinds of value
        /// are accepted is decided by the COM object.
        /// </summary>
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Remove([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Index);
        
        /// <summary>
        /// Dispatch ID 0 makes Item the value member that late-bound default access resolves to.
        /// </summary>
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)]
        IAddon Item([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Index);
        
        [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Exists([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Index);
        
        [DispId(0x60020004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Clear();
        
        /// <summary>
        /// Dispatch ID -4 is the standard new-enum ID. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator. Redeclaring GetEnumerator here hides
        /// IEnumerable.GetEnumerator and gives it a vtable slot after Clear.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof(EnumeratorToEnumVariantMarshaler))]
        System.Collections.IEnumerator GetEnumerator();
    }
    
    [ComImport(), Guid("E4AA7E1E-89C3-4DB5-937B-86E7358A80D4"), TypeLibType(4304)]
    public interface _IBasicAddonInfos : System.Collections.IEnumerable
    {
        /// <summary>
        /// Unlike _IAddons.Add, the item goes in by value, so the caller's reference cannot be
        /// replaced by the callee.
        /// </summary>
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] IBasicAddonInfo AddonInfo);
        
        /// <summary>
        /// Index is a by-value VARIANT here, not by reference as in _IAddons.Remove.
        /// </summary>
        [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// The enumerator is declared between Remove and Clear, and that order is the slot order
        /// the COM object must match.
        /// </summary>
        [DispId(-4), TypeLibFunc((short)(64)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof(EnumeratorToEnumVariantMarshaler))]
        System.Collections.IEnumerator GetEnumerator();
        
        [DispId(0x60020004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Clear();
    }
    
    [ComImport(), Guid("B7290C27-6035-4476-A6A5-FD38A24DF515"), TypeLibType(4304)]
    public interface _ICancellableAction
    {
        [DispId(0x60020001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Cancel();
    }
    
    [ComImport(), Guid("76E84029-DE10-48B9-9438-58011BCE2D6F"), TypeLibType(4304)]
    public interface _IConditionalExpression
    {
        /// <summary>
        /// Two results come back: an EvaluationResultEnum as the return value and a VARIANT written
        /// into Result. Result is also sent in, so pass an initialized variable.
        /// </summary>
        [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        EvaluationResultEnum Evaluate(
            [In, MarshalAs(UnmanagedType.Interface)] ISection Section, 
            [In, Out, MarshalAs(UnmanagedType.Struct)] ref object Result);
    }
    
    [ComImport(), Guid("28CF8874-8B0D-4599-8B2C-092DA32EE051"), TypeLibType(4304)]
    public interface _IConditionalExpressions : System.Collections.IEnumerable
    {
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof(EnumeratorToEnumVariantMarshaler))]
        System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// The parameter name is kept as declared, because dispatch callers that use named
        /// arguments match on it.
        /// </summary>
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] IConditionalExpression CondtionalExpression);
        
        /// <summary>
        /// The three inputs go in as a BSTR and two interface pointers, and the new item comes back
        /// as an interface pointer.
        /// </summary>
        [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)]
        IConditionalExpression AddConditionalExpression(
            [In, MarshalAs(UnmanagedType.BStr)] string Name, 
            [In, MarshalAs(UnmanagedType.Interface)] IExpressionCondition Condition, 
            [In, MarshalAs(UnmanagedType.Interface)] IExpression Expression);
        
        [DispId(0x60020004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Clear();
        
        [DispId(0x60020005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        
        [DispId(0x60020006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)]
        IConditionalExpressions GetClone();
        
        /// <summary>
        /// Unlike _IConditionalExpression.Evaluate, this returns only a VARIANT, with no separate
        /// evaluation-result value.
        /// </summary>
        [DispId(0x60020007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Struct)]
        object Evaluate([In, MarshalAs(UnmanagedType.Interface)] ISection Section);
    }
    
    [ComImport(), Guid("0B21F7D4-409A-40E8-A965-78A8A7AC10A1"), TypeLibType(4304)]
    public interface _IDataSet
    {
        [DispId(0x60020010), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Add();
        
        /// <summary>
        /// DataValidationError is optional and by reference. When a C# caller omits it, a temporary
        /// holding null is passed, so anything the callee writes back is discarded.
        /// </summary>
        [DispId(0x60020011), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Delete(
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError);
        
        [DispId(0x60020012), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool MovePrevious();
        
        [DispId(0x60020013), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool MoveNext();
        
        [DispId(0x60020014), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool MoveFirst();
        
        [DispId(0x60020015), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool MoveLast();
        
        [DispId(0x60020016), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Find([In, MarshalAs(UnmanagedType.BStr)] string Field, [In, MarshalAs(UnmanagedType.Struct)] object Value);
        
        /// <summary>
        /// Omitted arguments take these values: OpenMode and OpenOptions have no
        /// DefaultParameterValue, so they arrive as enum value 0; Criterias and CustomSelect become
        /// empty strings; ParentID becomes 0; Parameters becomes Type.Missing; KeySetMode becomes
        /// false. For example, OpenObject() sends (0, "", 0, "", 0, Missing, false).
        /// </summary>
        [DispId(0x60020017), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool OpenObject(
            [In, Optional] OpenModeEnum OpenMode, 
            [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Criterias, 
            [In, Optional, DefaultParameterValue(0)] int ParentID, 
            [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string CustomSelect, 
            [In, Optional] OpenOptionsEnum OpenOptions, 
            [In, Optional, MarshalAs(UnmanagedType.Struct)] object Parameters, 
            [In] bool KeySetMode = false);
        
        [DispId(0x60020018), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void CloseObject();
        
        [DispId(0x60020019), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Refresh();
        
        /// <summary>
        /// With no arguments, the call sends dsResyncAllValues and true.
        /// </summary>
        [DispId(0x6002001A), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Resync([In] DataSetResyncEnum ResyncValues = DataSetResyncEnum.dsResyncAllValues, [In] bool ResyncAll = true);
        
        /// <summary>
        /// ID is optional with no stated default, so an omitted ID is sent as 0.
        /// </summary>
        [DispId(0x6002001B), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Save([In, Optional] int ID, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError);
        
        [DispId(0x6002001C), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Cancel();
        
        [DispId(0x6002001D), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool CancelUpdate();
        
        [DispId(0x6002001E), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Sort([In, MarshalAs(UnmanagedType.BStr)] string Field = "");
        
        /// <summary>
        /// Here DataValidationError is required, unlike in Delete and Save, so the caller always
        /// receives what the callee writes into it. CurrentOnly defaults to false.
        /// </summary>
        [DispId(0x6002001F), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Validate([In] bool Final, 
            [In, Out, MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError, [In] bool CurrentOnly = false);
        
        /// <summary>
        /// The conflicts object crosses by reference as an interface pointer, so the callee may
        /// hand back a different instance.
        /// </summary>
        [DispId(0x60020020), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ResolveConflicts([In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref CConflicts Conflicts);
        
        /// <summary>
        /// These properties have no attributes, but their accessors still follow ResolveConflicts
        /// in the vtable, in declaration order.
        /// </summary>
        bool EOF { get; }
        
        int Count { get; }
        
        /// <summary>
        /// The getter's result is marshalled explicitly as an interface pointer.
        /// </summary>
        ISection Section { [return: MarshalAs(UnmanagedType.Interface)] get; }
        int Position { get; set; }
        /// <summary>
        /// The global:: qualifier resolves LormeVio from the root namespace, so a LormeVio name
        /// nested under EvmeVio cannot capture it.
        /// </summary>
        global::LormeVio.CProperties Properties { get; }
    }
    
    [ComImport(), Guid("1476A9F3-B6A6-4AFD-BB91-0E2D920ABFD7"), TypeLibType(4304)]
    public interface _IDataSetEventsListener
    {
        /// <summary>
        /// Cancel is passed by reference in both directions. The caller sees any value the
        /// implementer assigns, for example setting it to true.
        /// </summary>
        [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Notify([In] DataSetEvents Value, [In, Out] ref bool Cancel);
    }
    
    [ComImport(), Guid("44B0B320-BEB7-4D31-8AAA-9F359D077683"), TypeLibType(4304)]
    public interface _IDataSource : System.Collections.IEnumerable
    {
        /// <summary>
        /// The ID and the string go in as an int and a BSTR, and the created item comes back as an
        /// interface pointer.
        /// </summary>
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)]
        IDataSourceItem AddDataSource([In] int ID, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        
        /// <summary>
        /// Index is an in/out VARIANT by reference, so the callee may change the caller's variable.
        /// </summary>
        [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Remove([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Index);
        
        [DispId(-4), TypeLibFunc((short)(64)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof(EnumeratorToEnumVariantMarshaler))]
        System.Collections.IEnumerator GetEnumerator();
        
        [DispId(0x60020004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Sort();
    }
    
    
    [ComImport(), Guid("80599F7D-12C6-49A2-A8FD-CC4EB83ED184"), TypeLibType(4304)]
    public interface _IExpression
    {
        /// <summary>
        /// The result is an untyped VARIANT, so callers must check the runtime type of the returned
        /// object before casting.
        /// </summary>
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Struct)]
        object Evaluate([In, MarshalAs(UnmanagedType.Interface)] ISection Section);
        
        /// <summary>
        /// ShowEditor takes both the current section and the section collection, and returns a
        /// VARIANT_BOOL-marshalled bool.
        /// </summary>
        [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ShowEditor([In, MarshalAs(UnmanagedType.Interface)] ISection Section, [In, MarshalAs(UnmanagedType.Interface)] ISections Sections);
    }
    
    [ComImport(), Guid("972C1FDB-EF3C-45F0-8FE5-9EA570CF6989"), TypeLibType(4304)]
    public interface _IExpressionCondition
    {
        /// <summary>
        /// Unlike _IConditionalExpression.Evaluate, this gives only an EvaluationResultEnum, with
        /// no VARIANT result parameter.
        /// </summary>
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        EvaluationResultEnum Evaluate([In, MarshalAs(UnmanagedType.Interface)] ISection Section);
        
        [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ShowEditor([In, MarshalAs(UnmanagedType.Interface)] ISection Section, [In, MarshalAs(UnmanagedType.Interface)] ISections Sections);
    }
    
    [ComImport(), Guid("F369EEB4-03C4-44E7-8B22-060A3C2F7741"), TypeLibType(4304)]
    public interface _IFormTemplateCandidate
    {
        /// <summary>
        /// Initialize takes no arguments, so any state it needs must already be set on the COM
        /// object before the call.
        /// </summary>
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Initialize();
    }
}
