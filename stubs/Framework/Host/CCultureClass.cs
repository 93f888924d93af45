// Framework stand-in: a culture of the user interface (LormeVio.ICulture), known by its LCID:
// Key and LCIDHex are the four hex digits (e.g. "0409"), ID the LCID's number.
using System.Globalization;

namespace Tordezo.Stubs.Framework
{
    public class CCultureClass : LormeVio.ICulture
    {
        int _lcid;
        string _name;

        internal CCultureClass(string lcidHex, string name)
        {
            _lcid = int.Parse(lcidHex, NumberStyles.HexNumber);
            _name = name ?? "";
            DisplayName = EnglishName = _name;
            AddonId = ParentCulture = FallbackCulture = Version = AddonLicenseType = "";
        }

        public int ID { get { return _lcid; } }
        public string Key { get { return LCIDHex; } }
        public string LCIDHex { get { return _lcid.ToString("X4"); } set { _lcid = int.Parse(value, NumberStyles.HexNumber); } }
        public int Lcid { get { return _lcid; } set { _lcid = value; } }
        public string AddonId { get; set; }
        public string Name { get { return _name; } set { _name = value; } }
        public string DisplayName { get; set; }
        public string EnglishName { get; set; }
        public string ParentCulture { get; set; }
        public string FallbackCulture { get; set; }
        public string Version { get; set; }
        public int OEMCodePage { get; set; }
        public string AddonLicenseType { get; set; }

        /// <summary>The culture's language, from the LCID's primary language (English 09, French 0C, Spanish 0A).</summary>
        public LormeVio.BaseCultureEnum GetBaseCulture()
        {
            switch (_lcid & 0x3FF)
            {
                case 0x09: return LormeVio.BaseCultureEnum.bcEnglish;
                case 0x0C: return LormeVio.BaseCultureEnum.bcFrench;
                case 0x0A: return LormeVio.BaseCultureEnum.bcSpanish;
                default: return LormeVio.BaseCultureEnum.bcUnknown;
            }
        }
    }
}
