// Framework stand-in: the locale information of the suite's core (LormeVio.CLocaleInfo): the
// user's default locale is the current culture of this process.
namespace LormeVio
{
    public class CLocaleInfoClass : CLocaleInfo
    {
        public int UserDefaultLCID { get { return System.Globalization.CultureInfo.CurrentCulture.LCID; } }

        #region Declared by the interfaces, not called: they throw
        global::System.Object global::LormeVio._CLocaleInfo.GetUserLocaleInfo(global::LormeVio.LocaleInfoTypeEnum LocaleInfoType) { throw new global::System.NotImplementedException(); }
        global::System.Object global::LormeVio._CLocaleInfo.GetSystemLocaleInfo(global::LormeVio.LocaleInfoTypeEnum LocaleInfoType) { throw new global::System.NotImplementedException(); }
        global::System.Object global::LormeVio._CLocaleInfo.GetSpecificLocaleInfo(global::System.Int32 LocaleID, global::LormeVio.LocaleInfoTypeEnum LocaleInfoType) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
