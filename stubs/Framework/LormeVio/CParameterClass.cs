// Framework stand-in: one named parameter of the core (LormeVio.CParameter): its value and type.
namespace LormeVio
{
    public class CParameterClass : CParameter
    {
        public CParameterClass()
        {
        }

        internal CParameterClass(string name, object value)
        {
            Name = name;
            Value = value;
        }

        public string Name { get; set; }
        public object Value { get; set; }
        public VBA.VbVarType DataType { get; set; }
        public void let_Value(object p0) { Value = p0; }

        #region Declared by the interfaces, not called: they throw
        global::MSXML2.IXMLDOMElement global::LormeVio._IXMLSerializable.XMLSerialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._IXMLSerializable.XMLDeserialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
