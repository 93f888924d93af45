/*
 * Imports a COM class with two parameterless void methods. Their effects stay inside the COM
 * object, and a failing HRESULT reaches the caller as a COM exception.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{


 
  /// <summary>
  ///The CoClass IHistFilterReportClass.
  ///</summary>
  [ComImport()]
  [TypeLibType(2)]
  [Guid("F57A1611-7191-4EAC-83AA-84EDAEB9CDF4")]
  [ComConversionLoss]
  [ClassInterface(ClassInterfaceType.None)]
  public class IHistFilterReportClass : ValraTro._IHistFilterReport, ValraTro.IHistFilterReport
  {

    // Methods:
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809360)]
    public virtual extern void ShowForm();

    /// <summary>
    /// With no arguments and no return value, any parameters it loads remain held by the COM
    /// object.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809361)]
    public virtual extern void LoadParams();
  }
}
