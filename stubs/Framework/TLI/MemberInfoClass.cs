// Framework stand-in: TypeLib Information (TLI), read by reflection (see TLIApplicationClass.cs): MemberInfo.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;

namespace Tordezo.Stubs.Framework
{
    /// <summary>A property (get), method or event; its return type and parameters.</summary>
    public class MemberInfoClass : TLI.MemberInfo
    {
        readonly MemberInfo _member;

        public MemberInfoClass(MemberInfo member)
        {
            _member = member;
        }

        public string Name { get { return _member.Name; } }

        /// <summary>No member read by reflection is hidden or restricted.</summary>
        public short AttributeMask { get { return 0; } }

        public TLI.InvokeKinds InvokeKind
        {
            get
            {
                // Each property gives one member here, always reported as a property get even when
                // it has a setter; real TLI reads a settable property from the type library as
                // separate get and put members, the put ones with INVOKE_PROPERTYPUT.
                if (_member is PropertyInfo) return TLI.InvokeKinds.INVOKE_PROPERTYGET;
                if (_member is EventInfo) return TLI.InvokeKinds.INVOKE_EVENTFUNC;
                return TLI.InvokeKinds.INVOKE_FUNC;
            }
        }

        public TLI.VarTypeInfo ReturnType
        {
            get
            {
                if (_member is PropertyInfo) return new VarTypeInfoClass(((PropertyInfo)_member).PropertyType);
                if (_member is MethodInfo) return new VarTypeInfoClass(((MethodInfo)_member).ReturnType);
                return new VarTypeInfoClass(typeof(void));
            }
        }

        public TLI.Parameters Parameters
        {
            get
            {
                ParameterInfo[] parameters = _member is MethodInfo ? ((MethodInfo)_member).GetParameters()
                    : _member is PropertyInfo ? ((PropertyInfo)_member).GetIndexParameters() : new ParameterInfo[0];
                var list = new List<TLI.ParameterInfo>();
                foreach (ParameterInfo parameter in parameters)
                    list.Add(new ParameterInfoClass(parameter));
                return new ParametersClass(list);
            }
        }

        #region Declared by the interfaces, not called: they throw
        global::System.Int32 global::TLI.MemberInfo.HelpContext { get { throw new global::System.NotImplementedException(); } }
        global::System.String global::TLI.MemberInfo.HelpFile { get { throw new global::System.NotImplementedException(); } }
        global::System.Object global::TLI.MemberInfo.Value { get { throw new global::System.NotImplementedException(); } }
        global::System.Int32 global::TLI.MemberInfo.MemberId { get { throw new global::System.NotImplementedException(); } }
        global::System.Int16 global::TLI.MemberInfo.VTableOffset { get { throw new global::System.NotImplementedException(); } }
        global::TLI.CustomDataCollection global::TLI.MemberInfo.CustomDataCollection { get { throw new global::System.NotImplementedException(); } }
        global::TLI.DescKinds global::TLI.MemberInfo.DescKind { get { throw new global::System.NotImplementedException(); } }
        global::System.Int32 global::TLI.MemberInfo.HelpStringContext { get { throw new global::System.NotImplementedException(); } }
        global::TLI.CallConvs global::TLI.MemberInfo.CallConv { get { throw new global::System.NotImplementedException(); } }
        global::TLI.MemberInfo global::TLI.MemberInfo.Me() { throw new global::System.NotImplementedException(); }
        void global::TLI.MemberInfo._placeholder_destructor() { throw new global::System.NotImplementedException(); }
        void global::TLI.MemberInfo._OldHelpString() { throw new global::System.NotImplementedException(); }
        global::System.Int16 global::TLI.MemberInfo.get_AttributeStrings(out global::System.String[] AttributeArray) { throw new global::System.NotImplementedException(); }
        void global::TLI.MemberInfo._OldDescKind() { throw new global::System.NotImplementedException(); }
        void global::TLI.MemberInfo.GetDllEntry(out global::System.String DllName, out global::System.String EntryName, out global::System.Int16 Ordinal) { throw new global::System.NotImplementedException(); }
        global::System.String global::TLI.MemberInfo.get_HelpString(global::System.Int32 LCID) { throw new global::System.NotImplementedException(); }
        global::System.String global::TLI.MemberInfo.get_HelpStringDll(global::System.Int32 LCID) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
