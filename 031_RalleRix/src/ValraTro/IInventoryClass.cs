using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{


  /// <summary>
  ///The CoClass IInventoryClass.
  ///</summary>
  [ComImport()]
  [Guid("BBFA39A6-72C6-4E2C-B492-8EC7C647F8D4")]
  [ClassInterface(ClassInterfaceType.None)]
  public class IInventoryClass : ValraTro._IInventory, ValraTro.IInventory
  {

    // Methods:
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809344)]
    public virtual extern bool RecreateInventoryEntries();
  
  }
}
