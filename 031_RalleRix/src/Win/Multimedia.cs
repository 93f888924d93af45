/*
 * Holds named integer constants for the Windows multimedia API, covering sound-playback flags, MCI
 * error codes, command message numbers, device types, modes, time formats and per-command flag
 * bits. The class has no members other than constants, so callers read values as Multimedia.NAME
 * and never create an instance. The values fall into two kinds: power-of-two flags meant to be
 * ORed into one flags word, and plain ordinals that are compared for equality or passed as a
 * single item number. Because C# const values are copied into calling assemblies at compile time,
 * changing one here only takes effect after dependents are rebuilt.
 */
using System.Runtime.InteropServices;

namespace Win
{
    /// <summary>
    /// The Guid attribute gives the type a fixed identifier for COM interop, and the abstract
    /// modifier stops anyone from creating an instance of a class that only exists to group
    /// constants.
    /// </summary>
    [Guid("6467404E-3A82-101B-8181-00AA003743D3")]
    public abstract class Multimedia
    {
        /// <summary>
        /// SND_SYNC is zero, so it is the result when no other SND_ bit is set; the remaining SND_
        /// values are single bits, for example SND_ASYNC | SND_LOOP = 1 + 8 = 9.
        /// </summary>
        public const int SND_SYNC = 0;
        public const int SND_ASYNC = 1;
        public const int SND_NODEFAULT = 2;
        public const int SND_MEMORY = 4;
        public const int SND_LOOP = 8;
        public const int SND_NOSTOP = 16;
        /// <summary>
        /// Error codes start at 257 and mostly rise by one, with gaps such as 283 and 285 that have
        /// no name; a caller comparing a returned code should match exact values rather than assume
        /// a continuous range.
        /// </summary>
        public const int MCIERR_INVALID_DEVICE_ID = 257;
        public const int MCIERR_UNRECOGNIZED_KEYWORD = 259;
        public const int MCIERR_UNRECOGNIZED_COMMAND = 261;
        public const int MCIERR_HARDWARE = 262;
        public const int MCIERR_INVALID_DEVICE_NAME = 263;
        public const int MCIERR_OUT_OF_MEMORY = 264;
        public const int MCIERR_DEVICE_OPEN = 265;
        public const int MCIERR_CANNOT_LOAD_DRIVER = 266;
        public const int MCIERR_MISSING_COMMAND_STRING = 267;
        public const int MCIERR_PARAM_OVERFLOW = 268;
        public const int MCIERR_MISSING_STRING_ARGUMENT = 269;
        public const int MCIERR_BAD_INTEGER = 270;
        public const int MCIERR_PARSER_INTERNAL = 271;
        public const int MCIERR_DRIVER_INTERNAL = 272;
        public const int MCIERR_MISSING_PARAMETER = 273;
        public const int MCIERR_UNSUPPORTED_FUNCTION = 274;
        public const int MCIERR_FILE_NOT_FOUND = 275;
        public const int MCIERR_DEVICE_NOT_READY = 276;
        public const int MCIERR_INTERNAL = 277;
        public const int MCIERR_DRIVER = 278;
        public const int MCIERR_CANNOT_USE_ALL = 279;
        public const int MCIERR_MULTIPLE = 280;
        public const int MCIERR_EXTENSION_NOT_FOUND = 281;
        public const int MCIERR_OUTOFRANGE = 282;
        /// <summary>
        /// 283 is skipped between MCIERR_OUTOFRANGE and this value, and 285 is skipped after it, so
        /// a lookup table indexed by code minus 257 would have empty slots.
        /// </summary>
        public const int MCIERR_FLAGS_NOT_COMPATIBLE = 284;
        public const int MCIERR_FILE_NOT_SAVED = 286;
        public const int MCIERR_DEVICE_TYPE_REQUIRED = 287;
        public const int MCIERR_DEVICE_LOCKED = 288;
        public const int MCIERR_DUPLICATE_ALIAS = 289;
        public const int MCIERR_BAD_CONSTANT = 290;
        public const int MCIERR_MUST_USE_SHAREABLE = 291;
        public const int MCIERR_MISSING_DEVICE_NAME = 292;
        public const int MCIERR_BAD_TIME_FORMAT = 293;
        public const int MCIERR_NO_CLOSING_QUOTE = 294;
        public const int MCIERR_DUPLICATE_FLAGS = 295;
        public const int MCIERR_INVALID_FILE = 296;
        public const int MCIERR_NULL_PARAMETER_BLOCK = 297;
        public const int MCIERR_UNNAMED_RESOURCE = 298;
        public const int MCIERR_NEW_REQUIRES_ALIAS = 299;
        public const int MCIERR_NOTIFY_ON_AUTO_OPEN = 300;
        public const int MCIERR_NO_ELEMENT_ALLOWED = 301;
        public const int MCIERR_NONAPPLICABLE_FUNCTION = 302;
        public const int MCIERR_ILLEGAL_FOR_AUTO_OPEN = 303;
        public const int MCIERR_FILENAME_REQUIRED = 304;
        public const int MCIERR_EXTRA_CHARACTERS = 305;
        public const int MCIERR_DEVICE_NOT_INSTALLED = 306;
        public const int MCIERR_GET_CD = 307;
        public const int MCIERR_SET_CD = 308;
        public const int MCIERR_SET_DRIVE = 309;
        public const int MCIERR_DEVICE_LENGTH = 310;
        public const int MCIERR_DEVICE_ORD_LENGTH = 311;
        public const int MCIERR_NO_INTEGER = 312;
        /// <summary>
        /// Wave, sequencer and window errors sit in separate blocks starting at 320, 336 and 346,
        /// which leaves unnamed gaps between blocks.
        /// </summary>
        public const int MCIERR_WAVE_OUTPUTSINUSE = 320;
        public const int MCIERR_WAVE_SETOUTPUTINUSE = 321;
        public const int MCIERR_WAVE_INPUTSINUSE = 322;
        public const int MCIERR_WAVE_SETINPUTINUSE = 323;
        public const int MCIERR_WAVE_OUTPUTUNSPECIFIED = 324;
        public const int MCIERR_WAVE_INPUTUNSPECIFIED = 325;
        public const int MCIERR_WAVE_OUTPUTSUNSUITABLE = 326;
        public const int MCIERR_WAVE_SETOUTPUTUNSUITABLE = 327;
        public const int MCIERR_WAVE_INPUTSUNSUITABLE = 328;
        public const int MCIERR_WAVE_SETINPUTUNSUITABLE = 329;
        public const int MCIERR_SEQ_DIV_INCOMPATIBLE = 336;
        public const int MCIERR_SEQ_PORT_INUSE = 337;
        public const int MCIERR_SEQ_PORT_NONEXISTENT = 338;
        public const int MCIERR_SEQ_PORT_MAPNODEVICE = 339;
        public const int MCIERR_SEQ_PORT_MISCERROR = 340;
        public const int MCIERR_SEQ_TIMER = 341;
        public const int MCIERR_SEQ_PORTUNSPECIFIED = 342;
        public const int MCIERR_SEQ_NOMIDIPRESENT = 343;
        public const int MCIERR_NO_WINDOW = 346;
        public const int MCIERR_CREATEWINDOW = 347;
        public const int MCIERR_FILE_READ = 348;
        public const int MCIERR_FILE_WRITE = 349;
        public const int MCIERR_NO_IDENTITY = 350;
        /// <summary>
        /// Codes from 512 upward are set apart from the fixed error list above, which ends at 350.
        /// </summary>
        public const int MCIERR_CUSTOM_DRIVER_BASE = 512;
        /// <summary>
        /// MCI_FIRST and MCI_LAST mark the range 2048 to 4095 for MCI command message numbers; each
        /// named command below falls inside it.
        /// </summary>
        public const short MCI_FIRST = 2048;
        public const short MCI_OPEN = 2051;
        public const short MCI_CLOSE = 2052;
        public const short MCI_ESCAPE = 2053;
        public const short MCI_PLAY = 2054;
        public const short MCI_SEEK = 2055;
        public const short MCI_STOP = 2056;
        public const short MCI_PAUSE = 2057;
        public const short MCI_INFO = 2058;
        public const short MCI_GETDEVCAPS = 2059;
        public const short MCI_SPIN = 2060;
        public const short MCI_SET = 2061;
        public const short MCI_STEP = 2062;
        public const short MCI_RECORD = 2063;
        public const short MCI_SYSINFO = 2064;
        public const short MCI_BREAK = 2065;
        public const short MCI_SAVE = 2067;
        public const short MCI_STATUS = 2068;
        public const short MCI_CUE = 2096;
        public const short MCI_REALIZE = 2112;
        public const short MCI_WINDOW = 2113;
        public const short MCI_PUT = 2114;
        public const short MCI_WHERE = 2115;
        public const short MCI_FREEZE = 2116;
        public const short MCI_UNFREEZE = 2117;
        public const short MCI_LOAD = 2128;
        public const short MCI_CUT = 2129;
        public const short MCI_COPY = 2130;
        public const short MCI_PASTE = 2131;
        public const short MCI_UPDATE = 2132;
        public const short MCI_RESUME = 2133;
        public const short MCI_DELETE = 2134;
        public const short MCI_LAST = 4095;
        /// <summary>
        /// Declared as int rather than short because it is negative and is used as a device
        /// identifier, not a command number.
        /// </summary>
        public const int MCI_ALL_DEVICE_ID = -1;
        /// <summary>
        /// Device types are consecutive ordinals from 513 to 523, so MCI_DEVTYPE_FIRST and
        /// MCI_DEVTYPE_LAST bound them and a check like value &gt;= 513 &amp;&amp; value &lt;= 523
        /// covers all predefined types.
        /// </summary>
        public const short MCI_DEVTYPE_VCR = 513;
        public const short MCI_DEVTYPE_VIDEODISC = 514;
        public const short MCI_DEVTYPE_OVERLAY = 515;
        public const short MCI_DEVTYPE_CD_AUDIO = 516;
        public const short MCI_DEVTYPE_DAT = 517;
        public const short MCI_DEVTYPE_SCANNER = 518;
        public const short MCI_DEVTYPE_ANIMATION = 519;
        public const short MCI_DEVTYPE_DIGITAL_VIDEO = 520;
        public const short MCI_DEVTYPE_OTHER = 521;
        public const short MCI_DEVTYPE_WAVEFORM_AUDIO = 522;
        public const short MCI_DEVTYPE_SEQUENCER = 523;
        public const short MCI_DEVTYPE_FIRST = 513;
        public const short MCI_DEVTYPE_LAST = 523;
        /// <summary>
        /// User-defined device types start at 4096, well above MCI_DEVTYPE_LAST, so they cannot
        /// collide with the predefined range.
        /// </summary>
        public const short MCI_DEVTYPE_FIRST_USER = 4096;
        /// <summary>
        /// Mode values run contiguously from 524 to 530 and are compared for equality, not tested
        /// as bits.
        /// </summary>
        public const short MCI_MODE_NOT_READY = 524;
        public const short MCI_MODE_STOP = 525;
        public const short MCI_MODE_PLAY = 526;
        public const short MCI_MODE_RECORD = 527;
        public const short MCI_MODE_SEEK = 528;
        public const short MCI_MODE_PAUSE = 529;
        public const short MCI_MODE_OPEN = 530;
        /// <summary>
        /// Time formats are ordinals 0 to 10; they select one format at a time and must not be ORed
        /// together.
        /// </summary>
        public const short MCI_FORMAT_MILLISECONDS = 0;
        public const short MCI_FORMAT_HMS = 1;
        public const short MCI_FORMAT_MSF = 2;
        public const short MCI_FORMAT_FRAMES = 3;
        public const short MCI_FORMAT_SMPTE_24 = 4;
        public const short MCI_FORMAT_SMPTE_25 = 5;
        public const short MCI_FORMAT_SMPTE_30 = 6;
        public const short MCI_FORMAT_SMPTE_30DROP = 7;
        public const short MCI_FORMAT_BYTES = 8;
        public const short MCI_FORMAT_SAMPLES = 9;
        public const short MCI_FORMAT_TMSF = 10;
        /// <summary>
        /// Notification results are single bits (1, 2, 4, 8), so each outcome can be tested with a
        /// mask.
        /// </summary>
        public const short MCI_NOTIFY_SUCCESSFUL = 1;
        public const short MCI_NOTIFY_SUPERSEDED = 2;
        public const short MCI_NOTIFY_ABORTED = 4;
        public const short MCI_NOTIFY_FAILURE = 8;
        /// <summary>
        /// These low bits (1 to 16) are the flags shared by most commands; command-specific flags
        /// start at 256 and device-specific flags at 65536, which keeps the three groups from
        /// overlapping within one flags word.
        /// </summary>
        public const int MCI_NOTIFY = 1;
        public const int MCI_WAIT = 2;
        public const int MCI_FROM = 4;
        public const int MCI_TO = 8;
        public const int MCI_TRACK = 16;
        /// <summary>
        /// Open flags combine by OR, for example MCI_OPEN_ELEMENT | MCI_OPEN_ALIAS | MCI_WAIT = 512
        /// + 1024 + 2 = 1538.
        /// </summary>
        public const int MCI_OPEN_SHAREABLE = 256;
        public const int MCI_OPEN_ELEMENT = 512;
        public const int MCI_OPEN_ALIAS = 1024;
        public const int MCI_OPEN_ELEMENT_ID = 2048;
        public const int MCI_OPEN_TYPE_ID = 4096;
        public const int MCI_OPEN_TYPE = 8192;
        /// <summary>
        /// Seek, status, info and other command flag groups reuse the same values (256, 512, ...)
        /// as the open flags; the command being sent decides how a bit is read, so a flag is only
        /// meaningful with its own command.
        /// </summary>
        public const int MCI_SEEK_TO_START = 256;
        public const int MCI_SEEK_TO_END = 512;
        /// <summary>
        /// MCI_STATUS_ITEM is a flag bit, while the MCI_STATUS_ values from 1 to 8 below are item
        /// numbers; the latter name which status to query and are not ORed into the flags word, so
        /// their overlap with MCI_NOTIFY or MCI_WAIT does no harm.
        /// </summary>
        public const int MCI_STATUS_ITEM = 256;
        public const int MCI_STATUS_START = 512;
        public const int MCI_STATUS_LENGTH = 1;
        public const int MCI_STATUS_POSITION = 2;
        public const int MCI_STATUS_NUMBER_OF_TRACKS = 3;
        public const int MCI_STATUS_MODE = 4;
        public const int MCI_STATUS_MEDIA_PRESENT = 5;
        public const int MCI_STATUS_TIME_FORMAT = 6;
        public const int MCI_STATUS_READY = 7;
        public const int MCI_STATUS_CURRENT_TRACK = 8;
        public const int MCI_INFO_PRODUCT = 256;
        public const int MCI_INFO_FILE = 512;
        public const int MCI_INFO_MEDIA_UPC = 1024;
        public const int MCI_INFO_MEDIA_IDENTITY = 2048;
        public const int MCI_INFO_NAME = 4096;
        public const int MCI_INFO_COPYRIGHT = 8192;
        /// <summary>
        /// As with status, MCI_GETDEVCAPS_ITEM is the flag and the capability values 1 to 9 are
        /// item numbers chosen one at a time.
        /// </summary>
        public const int MCI_GETDEVCAPS_ITEM = 256;
        public const int MCI_GETDEVCAPS_CAN_RECORD = 1;
        public const int MCI_GETDEVCAPS_HAS_AUDIO = 2;
        public const int MCI_GETDEVCAPS_HAS_VIDEO = 3;
        public const int MCI_GETDEVCAPS_DEVICE_TYPE = 4;
        public const int MCI_GETDEVCAPS_USES_FILES = 5;
        public const int MCI_GETDEVCAPS_COMPOUND_DEVICE = 6;
        public const int MCI_GETDEVCAPS_CAN_EJECT = 7;
        public const int MCI_GETDEVCAPS_CAN_PLAY = 8;
        public const int MCI_GETDEVCAPS_CAN_SAVE = 9;
        public const int MCI_SYSINFO_QUANTITY = 256;
        public const int MCI_SYSINFO_OPEN = 512;
        public const int MCI_SYSINFO_NAME = 1024;
        public const int MCI_SYSINFO_INSTALLNAME = 2048;
        /// <summary>
        /// Set flags from 256 to 16384 are each a separate bit; MCI_SET_ON and MCI_SET_OFF are
        /// distinct bits, so a caller picks one of them alongside MCI_SET_AUDIO or MCI_SET_VIDEO.
        /// </summary>
        public const int MCI_SET_DOOR_OPEN = 256;
        public const int MCI_SET_DOOR_CLOSED = 512;
        public const int MCI_SET_TIME_FORMAT = 1024;
        public const int MCI_SET_AUDIO = 2048;
        public const int MCI_SET_VIDEO = 4096;
        public const int MCI_SET_ON = 8192;
        public const int MCI_SET_OFF = 16384;
        /// <summary>
        /// Audio channel selectors 0, 1 and 2 are ordinals, so "all" is zero and cannot be detected
        /// with a bit test.
        /// </summary>
        public const int MCI_SET_AUDIO_ALL = 0;
        public const int MCI_SET_AUDIO_LEFT = 1;
        public const int MCI_SET_AUDIO_RIGHT = 2;
        public const int MCI_BREAK_KEY = 256;
        public const int MCI_BREAK_HWND = 512;
        public const int MCI_BREAK_OFF = 1024;
        public const int MCI_RECORD_INSERT = 256;
        public const int MCI_RECORD_OVERWRITE = 512;
        /// <summary>
        /// MCI_SAVE_FILE and MCI_LOAD_FILE share the value 256; which one is meant depends on
        /// whether MCI_SAVE or MCI_LOAD is the command.
        /// </summary>
        public const int MCI_SAVE_FILE = 256;
        public const int MCI_LOAD_FILE = 256;
        /// <summary>
        /// These are typed short like the mode constants, and MCI_VD_FORMAT_TRACK at 16385 still
        /// fits in a short's positive range.
        /// </summary>
        public const short MCI_VD_MODE_PARK = 1025;
        public const short MCI_VD_MEDIA_CLV = 1026;
        public const short MCI_VD_MEDIA_CAV = 1027;
        public const short MCI_VD_MEDIA_OTHER = 1028;
        public const short MCI_VD_FORMAT_TRACK = 16385;
        /// <summary>
        /// Videodisc play flags start at 65536 (bit 16), above every general command flag, so they
        /// can be ORed with MCI_FROM, MCI_TO or MCI_NOTIFY without clashing.
        /// </summary>
        public const int MCI_VD_PLAY_REVERSE = 65536;
        public const int MCI_VD_PLAY_FAST = 131072;
        public const int MCI_VD_PLAY_SPEED = 262144;
        public const int MCI_VD_PLAY_SCAN = 524288;
        public const int MCI_VD_PLAY_SLOW = 1048576;
        /// <summary>
        /// Same value as MCI_VD_PLAY_REVERSE; the two are kept apart only because one goes with
        /// play and the other with seek.
        /// </summary>
        public const int MCI_VD_SEEK_REVERSE = 65536;
        /// <summary>
        /// Device-specific status and capability items start at 16385; the same numbers are reused
        /// by the CD audio, wave, sequencer, animation and overlay groups, so the device type
        /// decides the meaning.
        /// </summary>
        public const int MCI_VD_STATUS_SPEED = 16386;
        public const int MCI_VD_STATUS_FORWARD = 16387;
        public const int MCI_VD_STATUS_MEDIA_TYPE = 16388;
        public const int MCI_VD_STATUS_SIDE = 16389;
        public const int MCI_VD_STATUS_DISC_SIZE = 16390;
        /// <summary>
        /// Capability flags for disc type reuse the spin and step bit values; each is only read
        /// together with its own command.
        /// </summary>
        public const int MCI_VD_GETDEVCAPS_CLV = 65536;
        public const int MCI_VD_GETDEVCAPS_CAV = 131072;
        public const int MCI_VD_SPIN_UP = 65536;
        public const int MCI_VD_SPIN_DOWN = 131072;
        public const int MCI_VD_GETDEVCAPS_CAN_REVERSE = 16386;
        public const int MCI_VD_GETDEVCAPS_FAST_RATE = 16387;
        public const int MCI_VD_GETDEVCAPS_SLOW_RATE = 16388;
        public const int MCI_VD_GETDEVCAPS_NORMAL_RATE = 16389;
        public const int MCI_VD_STEP_FRAMES = 65536;
        public const int MCI_VD_STEP_REVERSE = 131072;
        public const int MCI_VD_ESCAPE_STRING = 256;
        public const int MCI_CDA_STATUS_TYPE_TRACK = 16385;
        public const short MCI_CDA_TRACK_AUDIO = 1088;
        public const short MCI_CDA_TRACK_OTHER = 1089;
        /// <summary>
        /// PCM and mapper identifiers are plain values 1152 and 1153, not flags.
        /// </summary>
        public const int MCI_WAVE_PCM = 1152;
        public const int MCI_WAVE_MAPPER = 1153;
        public const int MCI_WAVE_OPEN_BUFFER = 65536;
        /// <summary>
        /// Wave set flags are consecutive bits from 65536 up to 2097152, so several format fields
        /// can be set in one call, for example channels plus samples per second = 131072 + 262144 =
        /// 393216.
        /// </summary>
        public const int MCI_WAVE_SET_FORMATTAG = 65536;
        public const int MCI_WAVE_SET_CHANNELS = 131072;
        public const int MCI_WAVE_SET_SAMPLESPERSEC = 262144;
        public const int MCI_WAVE_SET_AVGBYTESPERSEC = 524288;
        public const int MCI_WAVE_SET_BLOCKALIGN = 1048576;
        public const int MCI_WAVE_SET_BITSPERSAMPLE = 2097152;
        public const int MCI_WAVE_INPUT = 4194304;
        public const int MCI_WAVE_OUTPUT = 8388608;
        public const int MCI_WAVE_STATUS_FORMATTAG = 16385;
        public const int MCI_WAVE_STATUS_CHANNELS = 16386;
        public const int MCI_WAVE_STATUS_SAMPLESPERSEC = 16387;
        public const int MCI_WAVE_STATUS_AVGBYTESPERSEC = 16388;
        public const int MCI_WAVE_STATUS_BLOCKALIGN = 16389;
        public const int MCI_WAVE_STATUS_BITSPERSAMPLE = 16390;
        public const int MCI_WAVE_STATUS_LEVEL = 16391;
        /// <summary>
        /// These two bits sit far above the other wave set flags (bits 26 and 27), which leaves
        /// them clear of the input and output bits at 4194304 and 8388608.
        /// </summary>
        public const int MCI_WAVE_SET_ANYINPUT = 67108864;
        public const int MCI_WAVE_SET_ANYOUTPUT = 134217728;
        public const int MCI_WAVE_GETDEVCAPS_INPUTS = 16385;
        public const int MCI_WAVE_GETDEVCAPS_OUTPUTS = 16386;
        public const int MCI_SEQ_FORMAT_SONGPTR = 16385;
        public const int MCI_SEQ_FILE = 16386;
        public const int MCI_SEQ_MIDI = 16387;
        public const int MCI_SEQ_SMPTE = 16388;
        /// <summary>
        /// MCI_SEQ_NONE and MCI_SEQ_MAPPER exceed 32767 and therefore are declared as int, unlike
        /// the short-typed format constants.
        /// </summary>
        public const int MCI_SEQ_NONE = 65533;
        public const int MCI_SEQ_MAPPER = 65535;
        public const int MCI_SEQ_STATUS_TEMPO = 16386;
        public const int MCI_SEQ_STATUS_PORT = 16387;
        public const int MCI_SEQ_STATUS_SLAVE = 16391;
        public const int MCI_SEQ_STATUS_MASTER = 16392;
        public const int MCI_SEQ_STATUS_OFFSET = 16393;
        public const int MCI_SEQ_STATUS_DIVTYPE = 16394;
        public const int MCI_SEQ_STATUS_NAME = 16395;
        public const int MCI_SEQ_STATUS_COPYRIGHT = 16396;
        public const int MCI_SEQ_SET_TEMPO = 65536;
        public const int MCI_SEQ_SET_PORT = 131072;
        public const int MCI_SEQ_SET_SLAVE = 262144;
        public const int MCI_SEQ_SET_MASTER = 524288;
        /// <summary>
        /// The offset flag jumps to 16777216 (bit 24), skipping the bits between it and
        /// MCI_SEQ_SET_MASTER.
        /// </summary>
        public const int MCI_SEQ_SET_OFFSET = 16777216;
        /// <summary>
        /// Animation open flags reuse bits 16 to 18; their meaning is tied to the open command and
        /// the animation device type.
        /// </summary>
        public const int MCI_ANIM_OPEN_WS = 65536;
        public const int MCI_ANIM_OPEN_PARENT = 131072;
        public const int MCI_ANIM_OPEN_NOSTATIC = 262144;
        public const int MCI_ANIM_PLAY_SPEED = 65536;
        public const int MCI_ANIM_PLAY_REVERSE = 131072;
        public const int MCI_ANIM_PLAY_FAST = 262144;
        public const int MCI_ANIM_PLAY_SLOW = 524288;
        public const int MCI_ANIM_PLAY_SCAN = 1048576;
        public const int MCI_ANIM_STEP_REVERSE = 65536;
        public const int MCI_ANIM_STEP_FRAMES = 131072;
        public const int MCI_ANIM_STATUS_SPEED = 16385;
        public const int MCI_ANIM_STATUS_FORWARD = 16386;
        public const int MCI_ANIM_STATUS_HWND = 16387;
        public const int MCI_ANIM_STATUS_HPAL = 16388;
        public const int MCI_ANIM_STATUS_STRETCH = 16389;
        public const int MCI_ANIM_INFO_TEXT = 65536;
        public const int MCI_ANIM_GETDEVCAPS_CAN_REVERSE = 16385;
        public const int MCI_ANIM_GETDEVCAPS_FAST_RATE = 16386;
        public const int MCI_ANIM_GETDEVCAPS_SLOW_RATE = 16387;
        public const int MCI_ANIM_GETDEVCAPS_NORMAL_RATE = 16388;
        public const int MCI_ANIM_GETDEVCAPS_PALETTES = 16390;
        public const int MCI_ANIM_GETDEVCAPS_CAN_STRETCH = 16391;
        public const int MCI_ANIM_GETDEVCAPS_MAX_WINDOWS = 16392;
        public const int MCI_ANIM_REALIZE_NORM = 65536;
        public const int MCI_ANIM_REALIZE_BKGD = 131072;
        public const int MCI_ANIM_WINDOW_HWND = 65536;
        public const int MCI_ANIM_WINDOW_STATE = 262144;
        public const int MCI_ANIM_WINDOW_TEXT = 524288;
        public const int MCI_ANIM_WINDOW_ENABLE_STRETCH = 1048576;
        public const int MCI_ANIM_WINDOW_DISABLE_STRETCH = 2097152;
        /// <summary>
        /// Zero is the default, so it only applies when none of the other window bits above are
        /// set.
        /// </summary>
        public const int MCI_ANIM_WINDOW_DEFAULT = 0;
        /// <summary>
        /// Rectangle, put and where flags reuse 65536 to 262144; MCI_ANIM_PUT_SOURCE and
        /// MCI_ANIM_WHERE_SOURCE share 131072 and are told apart by the command.
        /// </summary>
        public const int MCI_ANIM_RECT = 65536;
        public const int MCI_ANIM_PUT_SOURCE = 131072;
        public const int MCI_ANIM_PUT_DESTINATION = 262144;
        public const int MCI_ANIM_WHERE_SOURCE = 131072;
        public const int MCI_ANIM_WHERE_DESTINATION = 262144;
        public const int MCI_ANIM_UPDATE_HDC = 131072;
        /// <summary>
        /// Overlay constants follow the same layout as the animation group, with open flags at bit
        /// 16 and status and capability items from 16385.
        /// </summary>
        public const int MCI_OVLY_OPEN_WS = 65536;
        public const int MCI_OVLY_OPEN_PARENT = 131072;
        public const int MCI_OVLY_STATUS_HWND = 16385;
        public const int MCI_OVLY_STATUS_STRETCH = 16386;
        public const int MCI_OVLY_INFO_TEXT = 65536;
        public const int MCI_OVLY_GETDEVCAPS_CAN_STRETCH = 16385;
        public const int MCI_OVLY_GETDEVCAPS_CAN_FREEZE = 16386;
        public const int MCI_OVLY_GETDEVCAPS_MAX_WINDOWS = 16387;
        public const int MCI_OVLY_WINDOW_HWND = 65536;
        public const int MCI_OVLY_WINDOW_STATE = 262144;
        public const int MCI_OVLY_WINDOW_TEXT = 524288;
        public const int MCI_OVLY_WINDOW_ENABLE_STRETCH = 1048576;
        public const int MCI_OVLY_WINDOW_DISABLE_STRETCH = 2097152;
        /// <summary>
        /// Zero means default, as with the animation window, so it cannot be combined or tested as
        /// a bit.
        /// </summary>
        public const int MCI_OVLY_WINDOW_DEFAULT = 0;
        /// <summary>
        /// Put and where flags both cover bits 16 to 20 and differ only by which command receives
        /// them.
        /// </summary>
        public const int MCI_OVLY_RECT = 65536;
        public const int MCI_OVLY_PUT_SOURCE = 131072;
        public const int MCI_OVLY_PUT_DESTINATION = 262144;
        public const int MCI_OVLY_PUT_FRAME = 524288;
        public const int MCI_OVLY_PUT_VIDEO = 1048576;
        public const int MCI_OVLY_WHERE_SOURCE = 131072;
        public const int MCI_OVLY_WHERE_DESTINATION = 262144;
        public const int MCI_OVLY_WHERE_FRAME = 524288;
        public const int MCI_OVLY_WHERE_VIDEO = 1048576;
    }
}
