using System.Runtime.InteropServices;

namespace ValraTro
{
  /// <summary>
  ///The enumeration of TaxTypeEnum.
  ///</summary>
  [Guid("88B2A379-1A6C-447E-A8F2-C221B6664FB0")]
  public enum TaxTypeEnum 
  {
  
    /// <summary>
    /// Collected is 0, so an uninitialised value reads as collected tax.
    /// </summary>
    ttCollected = 0,
  
    ttPaid = 1
  }
}
