/*
 * Declares a managed wrapper for a COM tooltip object, where each extern method forwards to the
 * COM implementation through its dispatch ID. Create attaches the tooltip to the window handle
 * passed as ControlHwnd, with the given text and an optional title, multiline layout, style,
 * centering and back and fore colors. Show optionally takes new text, and Hide can clear the text.
 */
using System.Runtime.InteropServices;

namespace LormeVio
{
    /// <summary>
    /// ComImport with FCanCreate lets new CTooltipClass() create the COM object registered under
    /// this GUID. ClassInterfaceType.None means no class interface is generated, so the methods are
    /// reached through the _CTooltip and CTooltip interfaces. Omitted optional arguments take the
    /// listed defaults, such as an empty Title and false for Multiline and Centered.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("9D61168B-0A5A-44C5-8E83-44557121E7AE")]
    public class CTooltipClass : _CTooltip, CTooltip
    {
        /// <summary/>
        [DispId(0x60030001)]
        public virtual extern bool Create([In] int ControlHwnd, [In, MarshalAs(UnmanagedType.BStr)] string ToolTipText, [In, MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue("")] string Title, [In, Optional, DefaultParameterValue(false)] bool Multiline, [In, Optional, DefaultParameterValue(ttStyleEnum.TTStandard)] ttStyleEnum Style, [In, Optional, DefaultParameterValue(false)] bool Centered, [In, Optional, DefaultParameterValue(2147483672u)] [ComAliasName("stdole.OLE_COLOR")] uint BackColor, [In, Optional, DefaultParameterValue(2147483671u)] [ComAliasName("stdole.OLE_COLOR")] uint ForeColor);
        /// <summary/>
        [DispId(0x60030002)]
        public virtual extern void Hide([In, Optional, DefaultParameterValue(false)] bool ClearText);
        /// <summary/>
        [DispId(0x60030003)]
        public virtual extern void Show([In, Optional, MarshalAs(UnmanagedType.BStr), DefaultParameterValue("")] string NewText);
        /// <summary/>
        [DispId(0x60030004)]
        public virtual extern void Destroy();
        /// <summary/>
        [DispId(0x60030005)]
        public virtual extern void Refresh();
        /// <summary/>
        [DispId(0x60030006)]
        public virtual extern void RefreshBoundingRect();
    }
}
