// Framework stand-in: the language resources the core hands its components (LormeVio.IResources),
// the texts of the framework's language files by ID and project.
namespace Tordezo.Stubs.Framework
{
    public class ResourcesClass : LormeVio.IResources
    {
        readonly CLanguagesClass _languages;

        internal ResourcesClass(CLanguagesClass languages)
        {
            _languages = languages;
        }

        public string GetString(int ID, string ProjectName = null, LormeVio.ICulture Culture = null)
        {
            object[] variables = null;
            return _languages.GetTextCustom(ID, ProjectName, default(RalleRix.DataLocationEnum), Culture, ref variables);
        }
    }
}
