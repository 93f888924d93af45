/*
 * Declares the COM-visible side of ScriptHandler: loading and saving the encrypted record, setting
 * the script text, and reading developer and edit rights. Reading the script back is internal and
 * not part of it.
 */
using System.Runtime.InteropServices;

namespace Tordezo.Accounting.API
{
    [GuidAttribute("9DB64B14-AA38-4ef4-AA0A-2805E0206A29")]
    public interface IScriptHandler
    {
        [DispId(1)]
        EvmeVio.IAddonDeveloper              Developer { get; }

        [DispId(2)]
        bool                                  Load(string storedData);

        [DispId(3)]
        bool                                  Save(ref string storedData);

        [DispId(4)]
        void                                  SetScript(string script);

        [DispId(5)]
        bool                                  CanEdit     { get; }
    }
}
