using System;

using MSXML2;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio {
  /// <summary>
  /// <c>IXMLSerializableClass</c> serializes and deserializes elements into and from an XML DOM host element.
  /// </summary>
  [ComImport()]
  [ClassInterface(ClassInterfaceType.None)]
  [Guid("AD6CDFD4-7C8C-4181-950E-A56D0021C6DD")]
  public class IXMLSerializableClass : _IXMLSerializable, IXMLSerializable {
    /// <summary>
    /// Serializes the component state to a host XML DOM element.
    /// </summary>
    /// <param name="Element"><c>XMLDOMElement</c> element host.</param>
    /// <returns>XML host child <c>XMLDOMElement</c> element as requested.</returns>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809344)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern IXMLDOMElement XMLSerialize([In] [Out] [MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);

    /// <summary>
    /// Deserializes a host XML DOM element back to the component's state.
    /// </summary>
    /// <param name="Element"><c>XMLDOMElement</c> element host.</param>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809345)]
    public virtual extern void XMLDeserialize([In] [Out] [MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
  }
}
