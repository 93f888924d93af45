// Framework stand-in: a culture of the user interface (LormeVio.ICulture), known by its LCID:
// Key and LCIDHex are the four hex digits (e.g. "0409"), ID the LCID's number.
using System.Globalization;

namespace Tordezo.Stubs.Framework
{
    public class CCultureClass : LormeVio.ICulture
    {
        readonly int _lcid;
        readonly string _name;

        internal CCultureClass(string lcidHex, string name)
        {
            _lcid = int.Parse(lcidHex, NumberStyles.HexNumber);
            _name = name ?? "";
        }

        public int ID { get { return _lcid; } }
        public string Key { get { return LCIDHex; } }
        public string LCIDHex { get { return _lcid.ToString("X4"); } }
        public int Lcid { get { return _lcid; } }
        public string AddonId { get { return ""; } }
        public string Name { get { return _name; } }
        public string DisplayName { get { return _name; } }
        public string EnglishName { get { return _name; } }
        public string ParentCulture { get { return ""; } }
        public string FallbackCulture { get { return ""; } }

        #region Declared by the interfaces, not called: they throw
        global::LormeVio.BaseCultureEnum global::LormeVio._ICulture.GetBaseCulture() { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
