/*
 * Numbers nine upgrade and license states from 0 to 8. Zero is a real state,
 * suiProLicExpiredRenew, so a default-valued field holds that state.
 */
using System.Runtime.InteropServices;

namespace ValraTro
{

	/// <summary>
	///The enumeration of UpgradeInfoEnum.
	///</summary>
  [Guid("63CFBBDF-7BDC-4D08-AED9-A097024488FB")]
  public enum UpgradeInfoEnum 
  {
    suiProLicExpiredRenew = 0,
  
    suiProLicExpireIn = 1,
  
    suiUpgradeToPro = 2,
  
    suiUpgradeToPlatinum = 3,

    suiLicensesExpired = 4,
  
    suiPersonalLicExpired = 5,
  
    suiPersonalLicExpireIn = 6,
  
    suiProLicExpired = 7,
  
    suiNoLicenses = 8
  }
}
