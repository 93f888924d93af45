// Framework stand-in: the core's named parameters (LormeVio.CParameters), handed with events and
// actions: values by name (case does not matter) or position from 1, in the order added.
using System;
using System.Collections;
using System.Collections.Generic;

namespace LormeVio
{
    public class CParametersClass : CParameters
    {
        readonly List<CParameter> _parameters = new List<CParameter>();

        public IEnumerator GetEnumerator() { return _parameters.GetEnumerator(); }

        public void Add(CParameter Parameter) { _parameters.Add(Parameter); }

        public void AddParameter(string Name, object Value)
        {
            _parameters.Add(new CParameterClass(Name, Value));
        }

        /// <summary>The parameter of that name, or at that position from 1; Nothing when none.</summary>
        public CParameter this[object Index]
        {
            get
            {
                if (Index is string)
                    return _parameters.Find(p => string.Equals(((CParameterClass)p).Name, (string)Index, StringComparison.OrdinalIgnoreCase));
                int i = Convert.ToInt32(Index);
                return i >= 1 && i <= _parameters.Count ? _parameters[i - 1] : null;
            }
        }

        public void Remove(object Key) { _parameters.Remove(this[Key]); }

        #region Declared by the interfaces, not called: they throw
        void global::LormeVio._CParameters.Load(ref global::TLI.Parameters Params) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMElement global::LormeVio._IXMLSerializable.XMLSerialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._IXMLSerializable.XMLDeserialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
