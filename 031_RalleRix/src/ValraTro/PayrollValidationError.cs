using System.Runtime.InteropServices;

namespace ValraTro
{

	/// <summary>
	///The enumeration of PayrollValidationError.
	///</summary>
  [Guid("EE21396E-23F3-48D1-BA03-0CDD2E52ACF6")]
  public enum PayrollValidationError 
  {
  
    /// <summary>
    /// Passing is 0, so a zero default value already means validation succeeded.
    /// </summary>
    pveEmplExceeded = 1,
  
    pveStats = 2,
  
    pvePassed = 0
  }
}
