// Framework stand-in: TypeLib Information (TLI), read by reflection (see TLIApplicationClass.cs): Parameters.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;

namespace Tordezo.Stubs.Framework
{
    /// <summary>
    /// Index counts from 1: this[1] is the first parameter. Count is cast to short.
    /// </summary>
    public class ParametersClass : TLI.Parameters
    {
        readonly List<TLI.ParameterInfo> _parameters;

        public ParametersClass(List<TLI.ParameterInfo> parameters)
        {
            _parameters = parameters;
        }

        public IEnumerator GetEnumerator() { return _parameters.GetEnumerator(); }
        public TLI.ParameterInfo this[short Index] { get { return _parameters[Index - 1]; } }
        public short Count { get { return (short)_parameters.Count; } }

        #region Declared by the interfaces, not called: they throw
        global::System.Int16 global::TLI.Parameters.OptionalCount { get { throw new global::System.NotImplementedException(); } }
        global::System.Int16 global::TLI.Parameters.DefaultCount { get { throw new global::System.NotImplementedException(); } }
        global::TLI.Parameters global::TLI.Parameters.Me() { throw new global::System.NotImplementedException(); }
        void global::TLI.Parameters._placeholder_destructor() { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
