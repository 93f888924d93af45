// Framework stand-in: TypeLib Information (TLI), read by reflection (see TLIApplicationClass.cs): ParameterInfo.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;

namespace Tordezo.Stubs.Framework
{
    /// <summary>
    /// Flags marks a C# out parameter as out only, and every other parameter, ref ones included, as
    /// in. DefaultValue is null where the parameter has none.
    /// </summary>
    public class ParameterInfoClass : TLI.ParameterInfo
    {
        readonly ParameterInfo _parameter;

        public ParameterInfoClass(ParameterInfo parameter)
        {
            _parameter = parameter;
        }

        public string Name { get { return _parameter.Name; } }
        public bool Optional { get { return _parameter.IsOptional; } }
        public object DefaultValue { get { return _parameter.HasDefaultValue ? _parameter.DefaultValue : null; } }
        public TLI.VarTypeInfo VarTypeInfo { get { return new VarTypeInfoClass(_parameter.ParameterType); } }

        public TLI.ParamFlags Flags
        {
            get
            {
                TLI.ParamFlags flags = _parameter.IsOut ? TLI.ParamFlags.PARAMFLAG_FOUT : TLI.ParamFlags.PARAMFLAG_FIN;
                if (_parameter.IsOptional) flags |= TLI.ParamFlags.PARAMFLAG_FOPT;
                if (_parameter.HasDefaultValue) flags |= TLI.ParamFlags.PARAMFLAG_FHASDEFAULT;
                return flags;
            }
        }

        #region Declared by the interfaces, not called: they throw
        global::System.Boolean global::TLI.ParameterInfo.Default { get { throw new global::System.NotImplementedException(); } }
        global::System.Boolean global::TLI.ParameterInfo.HasCustomData { get { throw new global::System.NotImplementedException(); } }
        global::TLI.CustomDataCollection global::TLI.ParameterInfo.CustomDataCollection { get { throw new global::System.NotImplementedException(); } }
        global::TLI.ParameterInfo global::TLI.ParameterInfo.Me() { throw new global::System.NotImplementedException(); }
        void global::TLI.ParameterInfo._placeholder_destructor() { throw new global::System.NotImplementedException(); }
        void global::TLI.ParameterInfo._OldFlags() { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
