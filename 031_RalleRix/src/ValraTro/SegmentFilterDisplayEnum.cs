using System.Runtime.InteropServices;

namespace ValraTro
{

	/// <summary>
	///The enumeration of SegmentFilterDisplayEnum.
	///</summary>
  [Guid("6C25DAC7-858B-415B-A23D-668ED931CCE1")]
  public enum SegmentFilterDisplayEnum 
  {
  
    /// <summary>
    /// Zero means no filter display, so a default value selects nothing.
    /// </summary>
    sfrSegmentDef = 1,
  
    sfrSegmentCode = 2,
  
    sfrNone = 0
  }
}
