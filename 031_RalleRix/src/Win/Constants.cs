/*
 * Named integer constants grouped into enums: a sixteen-color palette, registry access rights, and
 * flag, mode and state values for shell and toolbar calls. Most sets are single bits combined by
 * OR and tested with AND, while sets with sequential values name one exclusive choice.
 */
namespace Win
{
    public enum EQBColor
    {
        /// <summary>
        /// Bit 8 marks the light variant of colors 0 to 7: qbRed 4 | 8 gives qbLightRed 12.
        /// </summary>
        qbBlack = 0,
        qbBlue = 1,
        qbGreen = 2,
        qbCyan = 3,
        qbRed = 4,
        qbMagenta = 5,
        qbYellow = 6,
        qbWhite = 7,
        qbGray = 8,
        qbLightBlue = 9,
        qbLightGreen = 10,
        qbLightCyan = 11,
        qbLightRed = 12,
        qbLightMagenta = 13,
        qbLightYellow = 14,
        qbBrightWhite = 15
    }

    public enum EREGACCESS
    {
        /// <summary>
        /// Single rights combine by OR; KEY_ALL_ACCESS holds all six of them, 0x3F, plus the bits
        /// 0x000F0000.
        /// </summary>
        KEY_QUERY_VALUE = 0x0001,
        KEY_SET_VALUE = 0x0002,
        KEY_CREATE_SUB_KEY = 0x0004,
        KEY_ENUMERATE_SUB_KEYS = 0x0008,
        KEY_NOTIFY = 0x0010,
        KEY_CREATE_LINK = 0x0020,
        /// <summary>
        /// KEY_READ and KEY_EXECUTE share one value, so converting 0x00020019 back to a name can
        /// yield either member.
        /// </summary>
        KEY_READ = 0x00020019,
        KEY_WRITE = 0x00020006,
        KEY_EXECUTE = 0x00020019,
        KEY_ALL_ACCESS = 0x000F003F
    }

    public enum ESHARD
    {
        SHARD_PIDL = 0x00000001,
        /// <summary>
        /// A member may refer to one declared later, so SHARD_PATH takes SHARD_PATHA's value 2.
        /// </summary>
        SHARD_PATH = SHARD_PATHA,
        SHARD_PATHA = 0x00000002,
        SHARD_PATHW = 0x00000003
    }

    public enum ESHCONTF
    {
        SHCONTF_FOLDERS = 0x0020,
        SHCONTF_NONFOLDERS = 0x0040,
        SHCONTF_INCLUDEHIDDEN = 0x0080
    }

    public enum ESHGDFIL
    {
        SHGDFIL_FINDDATA = 1,
        SHGDFIL_NETRESOURCE = 2
    }

    public enum ESHGDN
    {
        SHGDN_NORMAL = 0x0000,                 // default (display purpose)
        SHGDN_INFOLDER = 0x0001,                 // displayed under a folder (relative)
        SHGDN_FORADDRESSBAR = 0x4000,             // for displaying in the address bar
        SHGDN_FORPARSING = 0x8000,              // for ParseDisplayName or path
    };


    public enum ESLGP
    {
        SLGP_SHORTPATH = 0x0001,
        SLGP_UNCPRIORITY = 0x0002
    }

    public enum ESLR
    {
        SLR_NO_UI = 0x0001,
        SLR_ANY_MATCH = 0x0002,
        SLR_UPDATE = 0x0004
    }

    public enum ESTRRET
    {
        /// <summary>
        /// These are exclusive values 0 to 2, so compare with ==; the zero member cannot be
        /// detected with AND.
        /// </summary>
        STRRET_WSTR = 0x0000,
        STRRET_OFFSET = 0x0001,
        STRRET_CSTR = 0x0002
    }

    public enum ESVUIA_STATUS
    {
        SVUIA_DEACTIVATE = 0,
        SVUIA_ACTIVATE_NOFOCUS = 1,
        SVUIA_ACTIVATE_FOCUS = 2,
        SVUIA_INPLACEACTIVATE = 3
    }

    public enum ETBSTATE
    {
        TBSTATE_CHECKED = 0x01,
        TBSTATE_PRESSED = 0x02,
        TBSTATE_ENABLED = 0x04,
        TBSTATE_HIDDEN = 0x08,
        TBSTATE_INDETERMINATE = 0x10,
        TBSTATE_WRAP = 0x20,
        TBSTATE_ELLIPSES = 0x40
    }

    public enum ETBSTYLE
    {
        TBSTYLE_BUTTON = 0x0000,
        TBSTYLE_SEP = 0x0001,
        TBSTYLE_CHECK = 0x0002,
        TBSTYLE_GROUP = 0x0004,
        /// <summary>
        /// Equals 0x0006, so test it with (v &amp; TBSTYLE_CHECKGROUP) == TBSTYLE_CHECKGROUP; a
        /// nonzero AND also matches a lone bit.
        /// </summary>
        TBSTYLE_CHECKGROUP = (TBSTYLE_GROUP | TBSTYLE_CHECK),
        TBSTYLE_DROPDOWN = 0x0008,
        TBSTYLE_TOOLTIPS = 0x0100,
        TBSTYLE_WRAPABLE = 0x0200,
        TBSTYLE_ALTDRAG = 0x0400,
        TBSTYLE_FLAT = 0x0800,
        TBSTYLE_LIST = 0x1000,
        TBSTYLE_CUSTOMERASE = 0x2000,
        TBSTYLE_REGISTERDROP = 0x4000,
        TBSTYLE_TRANSPARENT = 0x8000,
        /// <summary>
        /// Shares value 1 with TBSTYLE_SEP, so a value of 1 converts back to either name.
        /// </summary>
        TBSTYLE_EX_DRAWDDARROWS = 0x00000001
    }
}
