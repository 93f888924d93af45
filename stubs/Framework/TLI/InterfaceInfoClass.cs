// Framework stand-in: TypeLib Information (TLI), read by reflection (see TLIApplicationClass.cs): InterfaceInfo.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;

namespace Tordezo.Stubs.Framework
{
    /// <summary>A class or interface, with the members of the type and of its interfaces.</summary>
    public class InterfaceInfoClass : TLI.InterfaceInfo, TLI.TypeInfo
    {
        /// <summary>
        /// Only Name and Members are served; every other member of both TLI interfaces throws
        /// NotImplementedException. Members builds a new collection on each read, in reflection
        /// order. It walks the type itself and then every interface it implements, because
        /// Type.GetMembers on an interface leaves out the members of the interfaces it extends. It
        /// keeps public instance methods, properties and events, and drops fields, statics,
        /// accessor and other special-name methods, and methods declared by System.Object.
        /// </summary>
        readonly Type _type;

        public InterfaceInfoClass(Type type)
        {
            _type = type;
        }

        public string Name { get { return _type.Name; } }

        public TLI.Members Members
        {
            get
            {
                var members = new List<TLI.MemberInfo>();
                var types = new List<Type> { _type };
                types.AddRange(_type.GetInterfaces());
                foreach (Type type in types)
                    foreach (MemberInfo member in type.GetMembers(BindingFlags.Public | BindingFlags.Instance))
                    {
                        var method = member as MethodInfo;
                        if (method != null && (method.IsSpecialName || method.DeclaringType == typeof(object)))
                            continue;
                        if (method != null || member is PropertyInfo || member is EventInfo)
                            members.Add(new MemberInfoClass(member));
                    }
                return new MembersClass(members);
            }
        }

        #region Declared by the interfaces, not called: they throw
        global::System.String global::TLI.InterfaceInfo.GUID { get { throw new global::System.NotImplementedException(); } }
        global::System.Int32 global::TLI.InterfaceInfo.HelpContext { get { throw new global::System.NotImplementedException(); } }
        global::System.String global::TLI.InterfaceInfo.HelpFile { get { throw new global::System.NotImplementedException(); } }
        global::System.Int16 global::TLI.InterfaceInfo.AttributeMask { get { throw new global::System.NotImplementedException(); } }
        global::System.String global::TLI.InterfaceInfo.TypeKindString { get { throw new global::System.NotImplementedException(); } }
        global::System.Int16 global::TLI.InterfaceInfo.TypeInfoNumber { get { throw new global::System.NotImplementedException(); } }
        global::TLI.InterfaceInfo global::TLI.InterfaceInfo.VTableInterface { get { throw new global::System.NotImplementedException(); } }
        global::TLI.TypeLibInfo global::TLI.InterfaceInfo.Parent { get { throw new global::System.NotImplementedException(); } }
        global::TLI.Interfaces global::TLI.InterfaceInfo.ImpliedInterfaces { get { throw new global::System.NotImplementedException(); } }
        global::TLI.TypeKinds global::TLI.InterfaceInfo.TypeKind { get { throw new global::System.NotImplementedException(); } }
        global::TLI.VarTypeInfo global::TLI.InterfaceInfo.ResolvedType { get { throw new global::System.NotImplementedException(); } }
        global::TLI.CustomDataCollection global::TLI.InterfaceInfo.CustomDataCollection { get { throw new global::System.NotImplementedException(); } }
        global::System.Object global::TLI.InterfaceInfo.ITypeInfo { get { throw new global::System.NotImplementedException(); } }
        global::System.Int16 global::TLI.InterfaceInfo.MajorVersion { get { throw new global::System.NotImplementedException(); } }
        global::System.Int16 global::TLI.InterfaceInfo.MinorVersion { get { throw new global::System.NotImplementedException(); } }
        global::System.Int32 global::TLI.InterfaceInfo.HelpStringContext { get { throw new global::System.NotImplementedException(); } }
        global::TLI.InterfaceInfo global::TLI.InterfaceInfo.Me() { throw new global::System.NotImplementedException(); }
        void global::TLI.InterfaceInfo._placeholder_destructor() { throw new global::System.NotImplementedException(); }
        void global::TLI.InterfaceInfo._OldHelpString() { throw new global::System.NotImplementedException(); }
        global::System.Int16 global::TLI.InterfaceInfo.get_AttributeStrings(out global::System.String[] AttributeArray) { throw new global::System.NotImplementedException(); }
        void global::TLI.InterfaceInfo._OldTypeKind() { throw new global::System.NotImplementedException(); }
        global::TLI.MemberInfo global::TLI.InterfaceInfo.get_GetMember(global::System.Object Index) { throw new global::System.NotImplementedException(); }
        void global::TLI.InterfaceInfo._DefaultInterface() { throw new global::System.NotImplementedException(); }
        void global::TLI.InterfaceInfo._DefaultEventInterface() { throw new global::System.NotImplementedException(); }
        global::System.String global::TLI.InterfaceInfo.get_HelpString(global::System.Int32 LCID) { throw new global::System.NotImplementedException(); }
        global::System.String global::TLI.InterfaceInfo.get_HelpStringDll(global::System.Int32 LCID) { throw new global::System.NotImplementedException(); }
        global::System.String global::TLI.TypeInfo.GUID { get { throw new global::System.NotImplementedException(); } }
        global::System.Int32 global::TLI.TypeInfo.HelpContext { get { throw new global::System.NotImplementedException(); } }
        global::System.String global::TLI.TypeInfo.HelpFile { get { throw new global::System.NotImplementedException(); } }
        global::System.Int16 global::TLI.TypeInfo.AttributeMask { get { throw new global::System.NotImplementedException(); } }
        global::System.Int16 global::TLI.TypeInfo.this[global::System.String[] AttributeArray] { get { throw new global::System.NotImplementedException(); } }
        global::System.String global::TLI.TypeInfo.TypeKindString { get { throw new global::System.NotImplementedException(); } }
        global::System.Int16 global::TLI.TypeInfo.TypeInfoNumber { get { throw new global::System.NotImplementedException(); } }
        global::TLI.InterfaceInfo global::TLI.TypeInfo.VTableInterface { get { throw new global::System.NotImplementedException(); } }
        global::TLI.TypeLibInfo global::TLI.TypeInfo.Parent { get { throw new global::System.NotImplementedException(); } }
        global::TLI.Interfaces global::TLI.TypeInfo.Interfaces { get { throw new global::System.NotImplementedException(); } }
        global::TLI.InterfaceInfo global::TLI.TypeInfo.DefaultInterface { get { throw new global::System.NotImplementedException(); } }
        global::TLI.InterfaceInfo global::TLI.TypeInfo.DefaultEventInterface { get { throw new global::System.NotImplementedException(); } }
        global::TLI.TypeKinds global::TLI.TypeInfo.TypeKind { get { throw new global::System.NotImplementedException(); } }
        global::TLI.VarTypeInfo global::TLI.TypeInfo.ResolvedType { get { throw new global::System.NotImplementedException(); } }
        global::TLI.CustomDataCollection global::TLI.TypeInfo.CustomDataCollection { get { throw new global::System.NotImplementedException(); } }
        global::System.Object global::TLI.TypeInfo.ITypeInfo { get { throw new global::System.NotImplementedException(); } }
        global::System.Int16 global::TLI.TypeInfo.MajorVersion { get { throw new global::System.NotImplementedException(); } }
        global::System.Int16 global::TLI.TypeInfo.MinorVersion { get { throw new global::System.NotImplementedException(); } }
        global::System.Int32 global::TLI.TypeInfo.HelpStringContext { get { throw new global::System.NotImplementedException(); } }
        global::TLI.TypeInfo global::TLI.TypeInfo.Me() { throw new global::System.NotImplementedException(); }
        void global::TLI.TypeInfo._placeholder_destructor() { throw new global::System.NotImplementedException(); }
        void global::TLI.TypeInfo._OldHelpString() { throw new global::System.NotImplementedException(); }
        void global::TLI.TypeInfo._OldTypeKind() { throw new global::System.NotImplementedException(); }
        global::TLI.MemberInfo global::TLI.TypeInfo.get_GetMember(global::System.Object Index) { throw new global::System.NotImplementedException(); }
        global::System.String global::TLI.TypeInfo.get_HelpString(global::System.Int32 LCID) { throw new global::System.NotImplementedException(); }
        global::System.String global::TLI.TypeInfo.get_HelpStringDll(global::System.Int32 LCID) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
