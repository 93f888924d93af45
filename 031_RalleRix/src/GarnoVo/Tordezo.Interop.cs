/*
 * Declares the managed side of a COM type library so .NET code can call into it. Dispatch
 * interfaces carry fixed DispIds, ComImport classes bind to COM classes by their Guid, and enums
 * carry the integer values that cross the boundary. Calls through these types are forwarded by the
 * runtime's COM interop layer, which marshals strings as BSTRs, object values as VARIANTs and
 * object references as interface pointers. The four *Class types all implement _IXMLSerializable
 * and _IAction, so callers can hold any of them through those interfaces. The collection
 * interfaces turn the COM enumerator into an IEnumerator so foreach works.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.CustomMarshalers;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using RalleRix;
using BelraRen;
using MSXML2;
using LormeVio;
using EvmeVio;
namespace GarnoVo
{
    #region _CScript
    /// <summary>
    /// The Guid is the interface identity requested from the COM object, so it must stay exactly as
    /// the type library defines it; changing it makes the cast to this interface fail at run time.
    /// </summary>
    [ComImport, Guid("7836073F-01A8-4F2A-A988-8A14B0E3134E"), TypeLibType(4304)]
    public interface _CScript
    {
        /// <summary>
        /// These decimal DispIds lie in the same 0x6003xxxx range as the hex ones below; for
        /// example, 1610809379 is 0x60030000 plus 35. Each must match the type library or the call
        /// reaches a different member.
        /// </summary>
        [DispId(1610809379)]
        void UpdateVersion();

        /// <summary>
        /// Run is a C# optional parameter, so callers that omit it send false.
        /// </summary>
        [DispId(1610809380)]
        bool ValidateScript([MarshalAs(UnmanagedType.BStr), In] string Script, [In] bool Run = false);

        /// <summary>
        /// Message is marshaled in and out as a BSTR, so the caller's string is sent and whatever
        /// the COM side leaves in it is copied back into the caller's variable.
        /// </summary>
        [DispId(1610809381)]
        bool ValidateScriptSilent([MarshalAs(UnmanagedType.BStr), In] string Script, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Message);

        /// <summary>
        /// Section and Sections are optional interface parameters marked IDispatchConstant, so an
        /// omitted argument is sent as an IDispatch default rather than a caller-supplied object;
        /// Mode takes one of the ScriptMode values.
        /// </summary>
        [DispId(1610809387)]
        bool ShowEditor([In] ScriptMode Mode, [MarshalAs(UnmanagedType.Interface), In] CProperties Properties, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ISection Section, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ISections Sections);
        /// <summary>
        /// Both accessors marshal the script text as a BSTR, so each get returns a new managed
        /// string rather than a shared buffer.
        /// </summary>
        string Script { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// Read-only, and marshaled as a VARIANT, so the managed type depends on what the COM side
        /// stored; callers must check or cast it.
        /// </summary>
        object ReturnValue { [return: MarshalAs(UnmanagedType.Struct)] get; }
    }
    #endregion

    #region CSyncImportClass
    /// <summary>
    /// Creating this class with new activates the COM class with this Guid. ClassInterfaceType.None
    /// means no class interface is generated, so the object is reached only through the listed
    /// interfaces. The extern InternalCall methods have no managed body, and the runtime routes
    /// each one to the COM object.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("D0AC6203-2088-4AB0-8083-F0A0B8EB00D7"), TypeLibType(2)]
    public class CSyncImportClass : _CSyncImport, CSyncImport, _IContext, _IProperties, _IXMLSerializable, _IAction
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SetProperty([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// Takes the property name as a BSTR and returns the value as a VARIANT; SetProperty is the
        /// matching writer and reports its outcome as a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetProperty([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// Element is passed by reference in both directions and an element is also returned, so
        /// the COM side can use or replace the caller's node; read the returned value rather than
        /// assuming the original node was filled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([In, MarshalAs(UnmanagedType.Interface), Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, MarshalAs(UnmanagedType.Interface), Out] ref IXMLDOMElement Element);
        /// <summary>
        /// Receives a CProperties object as an interface pointer and reports its outcome as a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
        /// <summary>
        /// AutoCompleted is an in/out flag that defaults to false when omitted, so the caller both
        /// supplies it and reads back any change; Properties is optional with an IDispatch default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] CProperties Properties);
    }
    #endregion

    #region CUpdateControlPropertyClass
    /// <summary>
    /// Same activation and routing as CSyncImportClass, but without _IContext or _IProperties, so
    /// it has no named property access.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(2), Guid("7F659E63-96D7-49F1-A333-45A67DD505CF")]
    public class CUpdateControlPropertyClass : _CUpdateControlProperty, CUpdateControlProperty, _IXMLSerializable, _IAction
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([In, MarshalAs(UnmanagedType.Interface), Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, MarshalAs(UnmanagedType.Interface), Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] CProperties Properties);
    }
    #endregion

    #region CUpdateEventParamClass
    /// <summary>
    /// Same pattern again; the COM object with this Guid supplies the behavior of every method.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), Guid("D8866F5F-108B-4349-874B-08C876D4E776"), TypeLibType(2), ComImport]
    public class CUpdateEventParamClass : _CUpdateEventParam, CUpdateEventParam, _IXMLSerializable, _IAction
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([In, MarshalAs(UnmanagedType.Interface), Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, MarshalAs(UnmanagedType.Interface), Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] CProperties Properties);
    }
    #endregion

    #region CUpdateMemberClass
    /// <summary>
    /// Like the classes above, but this one also implements _IContext.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(2), Guid("8EB13E3D-BB8D-4B47-8C95-D6DFEB30A0D0")]
    public class CUpdateMemberClass : _CUpdateMember, CUpdateMember, _IXMLSerializable, _IAction, _IContext
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([In, MarshalAs(UnmanagedType.Interface), Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, MarshalAs(UnmanagedType.Interface), Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] CProperties Properties);
    }
    #endregion

    // Enums
    [Guid("290F7B7E-5D14-404F-82CE-4E156C9BA390")]
    public enum ExportFormatEnum
    {
        /// <summary>
        /// Passed to _CExportReport.SelectExportPath as an integer, so these values must match the
        /// COM side.
        /// </summary>
        efPDF = 0,
        efXLS = 1,
        efTXT = 2,
        efTIFF = 3,
        efRTF = 4,
        efHTML = 5
    }

    [Guid("C82383B4-9923-47CE-ADC4-09E85F5DC452")]
    public enum ExpressionTypeEnum
    {
        /// <summary>
        /// The explicit values fix the integer sent for each case; reordering the members without
        /// them would change the meaning on the COM side.
        /// </summary>
        etExpression = 0,
        etDirectValue = 1,
        etNull = 2,
        etField = 3
    }

    [Guid("9CFDB625-DFE5-4799-A451-32814E76AE08")]
    public enum MessageIcon
    {
        /// <summary>
        /// The values are not sequential, so a member index cannot be converted to a MessageIcon by
        /// casting.
        /// </summary>
        miInformation = 0x40,
        miQuestion = 0x20,
        miWarning = 0x30,
        miCritical = 0x10
    }

    [Guid("5E780721-C91B-4FE3-8445-475AADE5AF1D")]
    public enum MessengerSendOptionEnum
    {
        msoAllUsers = 0,
        msoUserList = 1
    }

    [Guid("AD82AE58-5510-4A40-950A-45ACBFF349EE")]
    public enum ScriptMode
    {
        /// <summary>
        /// Passed to _CScript.ShowEditor as the Mode argument.
        /// </summary>
        smAction = 0,
        smCondition = 1,
        smExpressionCondition = 2,
        smExpression = 3
    }

    #region _CActionSet
    /// <summary>
    /// Each get_ and set_ pair shares one DispId, so together they form a single dispatch property:
    /// Conditions, ActionsTrue or ActionsFalse.
    /// </summary>
    [TypeLibType(4304), Guid("448192B0-4B27-4E9E-84A4-A15AEB6885B8"), ComImport]
    public interface _CActionSet
    {
        [DispId(0x68030002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CConditions get_Conditions();
        /// <summary>
        /// The setter takes the collection by reference in both directions, so the COM side may
        /// change the caller's variable.
        /// </summary>
        [DispId(0x68030002)]
        void set_Conditions([MarshalAs(UnmanagedType.Interface), In, Out] ref CConditions p0);
        [DispId(0x68030001)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CActions get_ActionsTrue();
        [DispId(0x68030001)]
        void set_ActionsTrue([MarshalAs(UnmanagedType.Interface), In, Out] ref CActions p0);
        [DispId(0x68030000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CActions get_ActionsFalse();
        [DispId(0x68030000)]
        void set_ActionsFalse([MarshalAs(UnmanagedType.Interface), In, Out] ref CActions p0);
    }
    #endregion

    #region _CExportReport
    [TypeLibType(4304), ComImport, Guid("3B5916CB-0F1A-495B-8724-4AA23937092F")]
    public interface _CExportReport
    {
        /// <summary>
        /// Receives one ExportFormatEnum value and reports its outcome as a bool.
        /// </summary>
        [DispId(0x60030013)]
        bool SelectExportPath([In] ExportFormatEnum Format);
    }
    #endregion

    #region _CExpressionHelper
    [TypeLibType(4304), ComImport, Guid("40970B09-1289-4236-BABD-F97466718B8F")]
    public interface _CExpressionHelper
    {
        /// <summary>
        /// Expression is passed in and out, so the caller's string may come back changed;
        /// DataObject is optional.
        /// </summary>
        [DispId(0x60030000)]
        bool Display([MarshalAs(UnmanagedType.BStr), In, Out] ref string Expression, [Optional, In, MarshalAs(UnmanagedType.Interface)] CDataObject DataObject);
    }
    #endregion

    #region _CFormAdvFeaturesHelper
    [Guid("5269D151-D3F7-4282-A2CE-F51C911AF5DD"), TypeLibType(4304), ComImport]
    public interface _CFormAdvFeaturesHelper
    {
        /// <summary>
        /// The three Build methods below each take the same designer object and return a
        /// CFormAdvFeatures collection.
        /// </summary>
        [DispId(0x60030000)]
        bool ExecuteFormAdvFeature([MarshalAs(UnmanagedType.Interface), In] _IDesignerObject DesignerObject, [In, MarshalAs(UnmanagedType.Interface)] CFormAdvFeature FormAdvFeature);
        [DispId(0x60030001)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CFormAdvFeatures BuildFormAdvFeatures([MarshalAs(UnmanagedType.Interface), In] _IDesignerObject DesignerObject);
        [DispId(0x60030002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CFormAdvFeatures BuildFormGeneralFeatures([In, MarshalAs(UnmanagedType.Interface)] _IDesignerObject DesignerObject);
        [DispId(0x60030003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CFormAdvFeatures BuildFormCustomizationFeatures([In, MarshalAs(UnmanagedType.Interface)] _IDesignerObject DesignerObject);
    }
    #endregion

    #region _CRecordMembers
    /// <summary>
    /// Inherits IEnumerable so a foreach loop can walk the members through GetEnumerator.
    /// </summary>
    [Guid("196A179A-E177-4125-A44D-BD2ADAFC9DB3"), TypeLibType(4304), ComImport]
    public interface _CRecordMembers : IEnumerable
    {
        [DispId(0x60030002)]
        void Add([MarshalAs(UnmanagedType.Interface), In] CRecordMember Member);
        /// <summary>
        /// Index is sent as a VARIANT, so the COM side decides which kinds of index it accepts.
        /// </summary>
        [DispId(0x60030003)]
        void Remove([MarshalAs(UnmanagedType.Struct), In] object Index);
        /// <summary>
        /// DispId -4 is the standard COM new-enumerator id. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, and new hides IEnumerable.GetEnumerator so this COM
        /// version is used.
        /// </summary>
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        new IEnumerator GetEnumerator();
        [DispId(0x60030004)]
        void Clear();
    }
    #endregion

    #region _CRecordRows
    /// <summary>
    /// Same Add, Remove, enumerator and Clear pattern as _CRecordMembers, but for CRecordRow items.
    /// </summary>
    [TypeLibType(4304), ComImport, Guid("BC965E9D-F06C-4FDB-83F9-0988F1763044")]
    public interface _CRecordRows : IEnumerable
    {
        [DispId(0x60030002)]
        void Add([MarshalAs(UnmanagedType.Interface), In] CRecordRow Row);
        [DispId(0x60030003)]
        void Remove([MarshalAs(UnmanagedType.Struct), In] object Index);
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        new IEnumerator GetEnumerator();
        [DispId(0x60030004)]
        void Clear();
    }
    #endregion

    #region _CRecordSections
    /// <summary>
    /// Same pattern again, here holding CRecordSection items.
    /// </summary>
    [Guid("9A9B1A1A-ABEC-41F5-8719-D8CAF8462CF8"), TypeLibType(4304), ComImport]
    public interface _CRecordSections : IEnumerable
    {
        [DispId(0x60030002)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] CRecordSection Section);
        [DispId(0x60030003)]
        void Remove([MarshalAs(UnmanagedType.Struct), In] object Index);
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        new IEnumerator GetEnumerator();
        [DispId(0x60030004)]
        void Clear();
    }
    #endregion
}
