/*
 * Numbers plan levels 1 to 4 in ascending order from minimal to gold, with sapNone as 0, the
 * default value.
 */
using System.Runtime.InteropServices;

namespace ValraTro
{

	/// <summary>
	///The enumeration of SoftwareAssurancePlanEnum.
	///</summary>
  [Guid("DC7C4EF5-A52F-469C-9585-C91AD83AA62D")]
  public enum SoftwareAssurancePlanEnum 
  {
  
    sapMinimal = 1,
  
    sapBronze = 2,
  
    sapSilver = 3,
  
    sapGold = 4,
  
    sapNone = 0
  }
}
