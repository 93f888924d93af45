/*
 * Numbers the section kinds 1 to 7, with sdsNone as 0, the value a zero-initialized field of this
 * type holds.
 */
using System.Runtime.InteropServices;

namespace ValraTro
{

	/// <summary>
	///The enumeration of SegmentDefSectionTypeEnum.
	///</summary>
  [Guid("7575A9CC-D1D5-4EB6-B289-01B5459C295C")]
  public enum SegmentDefSectionTypeEnum 
  {
  
    sdsSupp = 1,
  
    sdsCust = 2,
  
    sdsEmp = 3,
  
    sdsItem = 4,
  
    sdsAcct = 5,
  
    sdsUser = 6,
  
    sdsPayCode = 7,
  
    sdsNone = 0
  }
}
