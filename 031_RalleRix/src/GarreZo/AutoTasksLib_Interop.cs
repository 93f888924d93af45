/*
 * Declares managed wrappers for three creatable COM classes, so .NET code can create and call a
 * task object, a collection of those tasks and a daily recurrence object. Each class is marked
 * ComImport with a fixed GUID, so `new` asks COM to create the object. Every member is extern and
 * is forwarded to the matching member of an implemented interface, so no managed code runs. The
 * collection returns and accepts CAutoTask interface references. The task and recurrence classes
 * share one XMLSerialize/XMLDeserialize pair over MSXML elements. No managed state is kept,
 * because all data lives in the COM objects.
 */
using System;
using System.Runtime.InteropServices;

namespace GarreZo
{
    /// <summary>
    /// Wraps a single task. ClassInterfaceType.None means no class interface is generated, so calls
    /// bind through the listed interfaces. The GUID is the CLSID COM looks up on creation, and
    /// changing it points the wrapper at a different class or at none.
    /// </summary>
    [ComImport()]
    [Guid("5B2E6DB6-6969-43B3-9A2C-AD64838F8540")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CAutoTaskClass : _CAutoTask, CAutoTask, LormeVio._IXMLSerializable, EvmeVio._IContext
    {
        /// <summary>
        /// These properties have only extern accessors, which resolve at run time to the same-named
        /// COM interface members. ParsedDescription, Guid and the other getter-only ones declare no
        /// setter here, so assigning them does not compile.
        /// </summary>
        public virtual extern string ParsedDescription { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string DataObjectName { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern int ID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern string Guid { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string NameXml { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern bool System { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string DataObjectID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::RalleRix.CCategories Categories { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Owner { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// The result is marshaled as a COM interface pointer; whether it is a separate object from
        /// this one is decided by the COM side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809382)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual CAutoTask GetClone();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809383)]
        public extern virtual void CopyToAutoTask([In, MarshalAs(UnmanagedType.Interface)]CAutoTask AutoTask);

        /// <summary>
        /// The two bool defaults are compiled into each calling assembly, so omitting them sends
        /// true for both, and changing them here affects only callers that are rebuilt.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809384)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual CAutoTask MergeAutoTask([In, MarshalAs(UnmanagedType.Interface)]CAutoTask AutoTask, [In]bool RetrieveUserInfo = true, [In]bool RetrieveDataObjectInfo = true);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809385)]
        public extern virtual void UpdateSystemPermissions();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809386)]
        public extern virtual void UpdateDataObjectInfo();

        /// <summary>
        /// All three flags default to false, so a call with no arguments passes false three times.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809387)]
        public extern virtual void UpdateInfo([In]bool CreatedInfo = false, [In]bool UpdatedInfo = false, [In]bool OwnerInfo = false);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809388)]
        public extern virtual void Save();

        /// <summary>
        /// DesignerObject is required, the error callback is Optional so callers may omit it, and
        /// SetLastRun defaults to true. Without PreserveSig a failing HRESULT is raised as an
        /// exception, separate from the bool that is returned.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809389)]
        public extern virtual bool Execute([In, MarshalAs(UnmanagedType.Interface)]BelraRen._IDesignerObject DesignerObject, [Optional, In, MarshalAs(UnmanagedType.Interface), System.Runtime.CompilerServices.IDispatchConstant]IAutoTaskErrorCallBack AutoTaskErrorCallBack, [In]bool SetLastRun = true);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809390)]
        public extern virtual void UpdateLastRun();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809391)]
        public extern virtual int GetRecordCount();

        /// <summary>
        /// The argument crosses as a BSTR, and success is whatever bool the COM call returns;
        /// LoadFromXML below follows the same pattern.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809406)]
        public extern virtual bool LoadFromFile([In, MarshalAs(UnmanagedType.BStr)]string File);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809407)]
        public extern virtual bool LoadFromXML([In, MarshalAs(UnmanagedType.BStr)]string Contents);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809408)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string SaveToXML();

        /// <summary>
        /// VBA.Collection items come back as untyped objects, so callers must cast each element.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809409)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual VBA.Collection GetServerList();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809410)]
        public extern virtual bool Delete();

        /// <summary>
        /// Element is passed by ref with In and Out, so any element the COM side assigns is visible
        /// in the caller's variable after the call; XMLDeserialize below behaves the same way.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)]ref MSXML2.IXMLDOMElement Element);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)]ref MSXML2.IXMLDOMElement Element);
    }

    /// <summary>
    /// Collection wrapper for CAutoTask items; implementing IEnumerable lets foreach walk it
    /// through GetEnumerator.
    /// </summary>
    [ComImport()]
    [Guid("A1E2F354-710D-461E-B37B-1A6E20557862")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CAutoTasksClass : _CAutoTasks, CAutoTasks, System.Collections.IEnumerable
    {
        /// <summary>
        /// Index is typed object and crosses as a VARIANT, so the COM side decides which key types
        /// it accepts and the C# signature does not restrict them.
        /// </summary>
        public virtual extern global::GarreZo.CAutoTask this[object Index] { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// DispId -4 is the standard COM new-enumerator id. The custom marshaler wraps the returned
        /// IEnumVARIANT as a .NET IEnumerator, which is what makes foreach work on this class.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc((short)64)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public extern virtual System.Collections.IEnumerator GetEnumerator();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        public extern virtual void Add([In, MarshalAs(UnmanagedType.Interface)]CAutoTask Item);

        /// <summary>
        /// Takes the same untyped index as the indexer, marshaled explicitly as a VARIANT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        public extern virtual void Remove([In, MarshalAs(UnmanagedType.Struct)]object Index);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        public extern virtual void Clear();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        public extern virtual void Display([In, MarshalAs(UnmanagedType.BStr)]string DataObjectKey, [Optional, In, MarshalAs(UnmanagedType.Interface)]BelraRen._IDesignerObject DesignerObject);

        /// <summary>
        /// All seven parameters have defaults compiled into callers: ID is -1, the two Retrieve
        /// flags are true and the three other flags are false. Use named arguments to change one,
        /// since positional calls depend on this order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        public extern virtual bool Load([In]int ID = -1, [In]bool LoadAllPersonals = false, [In, MarshalAs(UnmanagedType.BStr)]string DataObjectID = "", [In]bool BOTasksOnly = false, [In]bool ExecuteAccessRequired = false, [In]bool RetrieveUserInfo = true, [In]bool RetrieveDataObjectInfo = true);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        public extern virtual bool LoadServerTasks([In]int ServerID);

        /// <summary>
        /// IsAutomationManagerTask is Optional with no default value, so an omitted argument
        /// arrives as default(bool), which is false.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        public extern virtual bool LoadTask([In, MarshalAs(UnmanagedType.BStr)]string TaskName, [Optional, In]bool IsAutomationManagerTask);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        public extern virtual bool Delete([In, MarshalAs(UnmanagedType.Interface)]CAutoTask Task);
    }

    /// <summary>
    /// Daily recurrence object; besides XML support it implements _IRecurrence, and
    /// CalculateNextRun is its only scheduling member here.
    /// </summary>
    [ComImport()]
    [Guid("9224A064-74F2-4F50-ADBE-6D6D781F7A51")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CDailyRecurrenceClass : _CDailyRecurrence, CDailyRecurrence, _IRecurrence, LormeVio._IXMLSerializable
    {
        /// <summary>
        /// Both DateTime values are passed by value and marshaled as OLE dates, so their Kind is
        /// not carried and very fine precision can be lost. The returned time is computed entirely
        /// by the COM object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual System.DateTime CalculateNextRun([In]System.DateTime LastRun, [In]System.DateTime ScheduledTime);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)]ref MSXML2.IXMLDOMElement Element);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)]ref MSXML2.IXMLDOMElement Element);
    }
}
