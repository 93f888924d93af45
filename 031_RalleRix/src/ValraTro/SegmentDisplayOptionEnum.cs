/*
 * Lists seven display choices numbered 1 to 7, with soNothingToDo as 0, so a default-valued field
 * of this enum holds soNothingToDo.
 */
using System.Runtime.InteropServices;

namespace ValraTro
{

	/// <summary>
	///The enumeration of SegmentDisplayOptionEnum.
	///</summary>
  [Guid("04FB581E-BB6E-416E-B458-8979A4C0137B")]
  public enum SegmentDisplayOptionEnum 
  {
  
    soShowSegDefGroupByAccount = 1,
  
    soShowSegCodeGroupByAccount = 2,
  
    soShowSegDefGroupBySegment = 3,
  
    soShowSegCodeGroupBySegment = 4,
  
    soShowSegCode = 5,
  
    soShowSegDef = 6,
  
    soShowSegDefContains = 7,
  
    soNothingToDo = 0
  }
}
