using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{


  /// <summary>
  ///The CoClass IConversionClass.
  ///</summary>
  [ComImport()]
  [Guid("A58E2868-6F1E-484C-9928-453FB24F963C")]
  [ClassInterface(ClassInterfaceType.None)]
  public class IConversionClass : ValraTro._IConversion, ValraTro.IConversion
  {

    // Methods:
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809346)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern VBA.Collection GetCompanyList([In, MarshalAs(UnmanagedType.BStr)] string Path);

  }
}
