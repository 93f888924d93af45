// Framework stand-in: TypeLib Information (TLI.TLIApplication), the type information that the
// script editor's member lists read. Here it is read by reflection from the .NET type of the
// object handed over: its public properties, methods and events, and their parameters.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;

namespace Tordezo.Stubs.Framework
{
    /// <summary>
    /// Only InterfaceInfoFromObject works. It describes the runtime .NET class of the object rather
    /// than a COM interface, and gives null for a null object. Every other member throws
    /// NotImplementedException.
    /// </summary>
    public class TLIApplicationClass : TLI.TLIApplication
    {
        public TLI.InterfaceInfo InterfaceInfoFromObject(object Object)
        {
            return Object == null ? null : new InterfaceInfoClass(Object.GetType());
        }

        #region Declared by the interfaces, not called: they throw
        global::TLI.TLIApplication global::TLI._TLIApplication.Me() { throw new global::System.NotImplementedException(); }
        void global::TLI._TLIApplication._placeholder_destructor() { throw new global::System.NotImplementedException(); }
        global::TLI.TypeLibInfo global::TLI._TLIApplication.TypeLibInfoFromFile(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        global::System.Object global::TLI._TLIApplication.InvokeHook(global::System.Object Object, global::System.Object NameOrID, global::TLI.InvokeKinds InvokeKind, ref global::System.Object[] ReverseArgList) { throw new global::System.NotImplementedException(); }
        global::System.Object global::TLI._TLIApplication.InvokeHookArray(global::System.Object Object, global::System.Object NameOrID, global::TLI.InvokeKinds InvokeKind, ref global::System.Object[] ReverseArgList) { throw new global::System.NotImplementedException(); }
        void global::TLI._TLIApplication.InvokeHookSub(global::System.Object Object, global::System.Object NameOrID, global::TLI.InvokeKinds InvokeKind, ref global::System.Object[] ReverseArgList) { throw new global::System.NotImplementedException(); }
        void global::TLI._TLIApplication.InvokeHookArraySub(global::System.Object Object, global::System.Object NameOrID, global::TLI.InvokeKinds InvokeKind, ref global::System.Object[] ReverseArgList) { throw new global::System.NotImplementedException(); }
        global::TLI.TypeInfo global::TLI._TLIApplication.ClassInfoFromObject(global::System.Object Object) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::TLI._TLIApplication.InvokeID(global::System.Object Object, global::System.String Name) { throw new global::System.NotImplementedException(); }
        global::TLI.TypeInfo global::TLI._TLIApplication.TypeInfoFromITypeInfo(global::System.Object ptinfo) { throw new global::System.NotImplementedException(); }
        global::TLI.TypeLibInfo global::TLI._TLIApplication.TypeLibInfoFromITypeLib(global::System.Object pITypeLib) { throw new global::System.NotImplementedException(); }
        global::TLI.TypeLibInfo global::TLI._TLIApplication.TypeLibInfoFromRegistry(global::System.String TypeLibGuid, global::System.Int16 MajorVersion, global::System.Int16 MinorVersion, global::System.Int32 LCID) { throw new global::System.NotImplementedException(); }
        global::TLI.TypeInfo global::TLI._TLIApplication.TypeInfoFromRecordVariant(ref global::System.Object RecordVariant) { throw new global::System.NotImplementedException(); }
        global::System.Object global::TLI._TLIApplication.get_RecordField(ref global::System.Object RecordVariant, ref global::System.String FieldName) { throw new global::System.NotImplementedException(); }
        void global::TLI._TLIApplication.let_RecordField(ref global::System.Object RecordVariant, ref global::System.String FieldName, ref global::System.Object retVal) { throw new global::System.NotImplementedException(); }
        void global::TLI._TLIApplication.set_RecordField(ref global::System.Object RecordVariant, ref global::System.String FieldName, ref global::System.Object retVal) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
