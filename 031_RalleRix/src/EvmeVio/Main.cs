/*
 * Declares managed wrappers for COM classes so .NET code can create or hold these COM objects and
 * call their members directly. Each class is marked ComImport with a GUID that the runtime uses as
 * the COM class ID. Every member is extern with InternalCall and has no managed body: the runtime
 * forwards each call through the COM interface and converts strings to BSTRs, objects to VARIANTs
 * and interfaces to interface pointers, as the attributes say. The collection classes also
 * implement IEnumerable, so foreach can walk their COM enumerators. No fields are declared, so all
 * state lives in the COM object.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace EvmeVio
{
    /// <summary>
    /// ClassInterfaceType.None stops the runtime from generating a class interface, so only the
    /// listed interfaces are exposed. Unlike ICancellableActionClass, this class carries no
    /// FCanCreate flag.
    /// </summary>
    [ComImport, Guid("472C4FCE-ED43-4F70-BC67-4456409EE75C"), ClassInterface(ClassInterfaceType.None)]
    public class IBasicAddonInfosClass : _IBasicAddonInfos, IBasicAddonInfos, IEnumerable
    {
        /// <summary>
        /// AddonInfo is passed as a raw interface pointer, so the argument must be a COM-visible
        /// IBasicAddonInfo. The DispId lets late-bound IDispatch callers reach the same member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090002)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.Interface)] IBasicAddonInfo AddonInfo);
        /// <summary>
        /// Index is marshaled as a VARIANT, so the COM side receives whatever type the caller
        /// boxes, such as an int or a string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090003)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// DispId -4 is DISPID_NEWENUM, the standard enumerator ID, and FRestricted hides it from
        /// type browsers. The custom marshaler wraps the returned IEnumVARIANT in an IEnumerator,
        /// so foreach yields each VARIANT converted to an object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090004)]
        public virtual extern void Clear();
    }
    /// <summary>
    /// FCanCreate marks the class as creatable. Writing new ICancellableActionClass() makes the
    /// runtime call CoCreateInstance with this GUID, and that throws a COMException if the class is
    /// not registered.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("19946E08-9DE2-4F33-8DFF-0EDA357A6A75")]
    public class ICancellableActionClass : _ICancellableAction, ICancellableAction
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090001)]
        public virtual extern void Cancel();
    }
    [ComImport, Guid("96E2E4C7-534D-48FB-A490-AFCDCEF2B322"), ClassInterface(ClassInterfaceType.None)]
    public class IConditionalExpressionClass : _IConditionalExpression, IConditionalExpression
    {
        /// <summary>
        /// Result is an in/out VARIANT: the caller's value goes in, and the COM side can replace it
        /// before the call returns. The enum return value is separate from Result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090003)]
        public virtual extern EvaluationResultEnum Evaluate([In, MarshalAs(UnmanagedType.Interface)] ISection Section, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object Result);
    }
    [ComImport, Guid("67D5F89F-A465-4228-A88B-F740ACCE99F8"), ClassInterface(ClassInterfaceType.None)]
    public class IConditionalExpressionsClass : _IConditionalExpressions, IConditionalExpressions, IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// Add takes a ready-built expression, while AddConditionalExpression below builds one from
        /// its parts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090002)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.Interface)] IConditionalExpression CondtionalExpression);
        /// <summary>
        /// Name crosses as a BSTR and both Condition and Expression as interface pointers. The
        /// returned interface is wrapped in a runtime callable wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IConditionalExpression AddConditionalExpression([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.Interface)] IExpressionCondition Condition, [In, MarshalAs(UnmanagedType.Interface)] IExpression Expression);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090004)]
        public virtual extern void Clear();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090005)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090006)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IConditionalExpressions GetClone();
        /// <summary>
        /// The result comes back as a VARIANT converted to object, so callers must test or cast its
        /// runtime type. An empty VARIANT arrives as null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090007)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Evaluate([In, MarshalAs(UnmanagedType.Interface)] ISection Section);
    }
    /// <summary>
    /// Creatable like ICancellableActionClass, so construction needs the COM class to be
    /// registered.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("5965C1A8-A900-4A05-8A39-4E5CF437F2B0")]
    public class IDataSetClass : _IDataSet, IDataSet
    {
        /// <summary>
        /// By default, each bool return is converted from a COM VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090010)]
        public virtual extern bool Add();
        /// <summary>
        /// DataValidationError is an optional in/out interface pointer, and the COM side may set it
        /// when the call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090011)]
        public virtual extern bool Delete([In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090012)]
        public virtual extern bool MovePrevious();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090013)]
        public virtual extern bool MoveNext();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090014)]
        public virtual extern bool MoveFirst();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090015)]
        public virtual extern bool MoveLast();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090016)]
        public virtual extern void Find([In, MarshalAs(UnmanagedType.BStr)] string Field, [In, MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// If a C# caller omits the optional arguments, the DefaultParameterValue attributes supply
        /// "" for Criterias and 0 for ParentID, and KeySetMode defaults to false. OpenOptions has
        /// no default value, so omitting it passes the enum's zero value. Omitting Parameters
        /// passes Missing.Value, which reaches COM as a "parameter not found" VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090017)]
        public virtual extern bool OpenObject([In] OpenModeEnum OpenMode, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Criterias, [In, Optional, DefaultParameterValue(0)] int ParentID, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string CustomSelect, [In, Optional] OpenOptionsEnum OpenOptions, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Parameters, [In] bool KeySetMode = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090018)]
        public virtual extern void CloseObject();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090019)]
        public virtual extern bool Refresh();
        /// <summary>
        /// A call with no arguments, Resync(), is the same as
        /// Resync(DataSetResyncEnum.dsResyncAllValues, true).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6009001a)]
        public virtual extern bool Resync([In] DataSetResyncEnum ResyncValues = DataSetResyncEnum.dsResyncAllValues, [In] bool ResyncAll = true);
        /// <summary>
        /// ID has Optional but no DefaultParameterValue, so omitting it passes 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6009001b)]
        public virtual extern bool Save([In, Optional] int ID, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6009001c)]
        public virtual extern bool Cancel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6009001d)]
        public virtual extern bool CancelUpdate();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6009001e)]
        public virtual extern void Sort([In, MarshalAs(UnmanagedType.BStr)] string Field = "");
        /// <summary>
        /// Unlike Delete and Save, DataValidationError is not optional here, so the caller must
        /// supply a ref variable. CurrentOnly defaults to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6009001f)]
        public virtual extern bool Validate([In] bool Final, [In, Out, MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError, [In] bool CurrentOnly = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090020)]
        public virtual extern bool ResolveConflicts([In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref CConflicts Conflicts);
        /// <summary>
        /// These properties are extern as well: each get or set crosses to the COM object, so
        /// repeated reads of Count, EOF or Position do not use a cached value.
        /// </summary>
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern bool EOF { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISection Section { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Position has both a getter and a setter, and each crosses to the COM object separately.
        /// </summary>
        public virtual extern int Position { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern global::LormeVio.CProperties Properties { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }
    [ComImport, Guid("3F6E8716-CBDC-4679-8844-75A938CBB8DC"), ClassInterface(ClassInterfaceType.None)]
    public class IDataSetEventsListenerClass : _IDataSetEventsListener, IDataSetEventsListener
    {
        /// <summary>
        /// Cancel is passed by reference, so the caller reads the value the COM side leaves in it
        /// after Notify returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090000)]
        public virtual extern void Notify([In] DataSetEvents Value, [In, Out] ref bool Cancel);
    }
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("B635C70B-C9EF-4712-9A41-49324451C4F9")]
    public class IDataSourceClass : _IDataSource, IDataSource, IEnumerable
    {
        /// <summary>
        /// ID crosses as a plain int and Value as a BSTR. The returned item interface comes back
        /// wrapped.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IDataSourceItem AddDataSource([In] int ID, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// Unlike Remove in the other collections, Index is a ref in/out VARIANT here, so a C#
        /// caller must pass an object variable rather than a literal.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090003)]
        public virtual extern void Remove([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Index);
        /// <summary>
        /// Same enumerator marshaling as IBasicAddonInfosClass, so foreach yields each item as an
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090004)]
        public virtual extern void Sort();
    }
    [ComImport, Guid("48AFB2EE-E2B5-49DB-850D-05C26481E0E1"), ClassInterface(ClassInterfaceType.None)]
    public class IExpressionClass : _IExpression, IExpression
    {
        /// <summary>
        /// Returns a VARIANT converted to object, like IConditionalExpressionsClass.Evaluate, so
        /// callers must check its type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090002)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Evaluate([In, MarshalAs(UnmanagedType.Interface)] ISection Section);
        /// <summary>
        /// ShowEditor takes the current section and a collection of sections as interface pointers.
        /// Its bool result comes from a VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090003)]
        public virtual extern bool ShowEditor([In, MarshalAs(UnmanagedType.Interface)] ISection Section, [In, MarshalAs(UnmanagedType.Interface)] ISections Sections);
    }
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("F105B76F-F2CD-4D15-A592-EE5FA76E5277")]
    public class IExpressionConditionClass : _IExpressionCondition, IExpressionCondition
    {
        /// <summary>
        /// Returns only the enum result. Unlike IConditionalExpressionClass.Evaluate, it has no
        /// in/out Result VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090002)]
        public virtual extern EvaluationResultEnum Evaluate([In, MarshalAs(UnmanagedType.Interface)] ISection Section);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090003)]
        public virtual extern bool ShowEditor([In, MarshalAs(UnmanagedType.Interface)] ISection Section, [In, MarshalAs(UnmanagedType.Interface)] ISections Sections);
    }
    /// <summary>
    /// Creatable via CoCreateInstance with this GUID, the same as the other FCanCreate classes.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("48E97F7E-A28A-481A-B845-15F7741D63C2"), ClassInterface(ClassInterfaceType.None)]
    public class IFormTemplateCandidateClass : _IFormTemplateCandidate, IFormTemplateCandidate
    {
        /// <summary>
        /// Takes no arguments. Its bool result is converted from VARIANT_BOOL, like the other
        /// bool-returning members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60090002)]
        public virtual extern bool Initialize();
    }
}
