/*
 * Negative dispatch ids that a control uses to read ambient properties from its container through
 * IDispatch. The values count down from -701, but not contiguously.
 */
namespace olelib {
    
    
    public enum AMBIENT_DISPIDS {
        
        // Fields
        DISPID_AMBIENT_BACKCOLOR = -701,
        
        DISPID_AMBIENT_DISPLAYNAME = -702,
        
        DISPID_AMBIENT_FONT = -703,
        
        DISPID_AMBIENT_FORECOLOR = -704,
        
        DISPID_AMBIENT_LOCALEID = -705,
        
        DISPID_AMBIENT_MESSAGEREFLECT = -706,
        
        DISPID_AMBIENT_SCALEUNITS = -707,
        
        DISPID_AMBIENT_TEXTALIGN = -708,
        
        /// <summary>
        /// USERMODE separates run mode from design mode in the container.
        /// </summary>
        DISPID_AMBIENT_USERMODE = -709,
        
        DISPID_AMBIENT_UIDEAD = -710,
        
        DISPID_AMBIENT_SHOWGRABHANDLES = -711,
        
        DISPID_AMBIENT_SHOWHATCHING = -712,
        
        DISPID_AMBIENT_DISPLAYASDEFAULT = -713,
        
        DISPID_AMBIENT_SUPPORTSMNEMONICS = -714,
        
        DISPID_AMBIENT_AUTOCLIP = -715,
        
        DISPID_AMBIENT_APPEARANCE = -716,
        
        /// <summary>
        /// The sequence skips -717 to -725, -727 and -729 to -731, so the values are not
        /// contiguous.
        /// </summary>
        DISPID_AMBIENT_PALETTE = -726,
        
        DISPID_AMBIENT_TRANSFERPRIORITY = -728,
        
        DISPID_AMBIENT_RIGHTTOLEFT = -732,
        
        DISPID_AMBIENT_TOPTOBOTTOM = -733,
    }
}
