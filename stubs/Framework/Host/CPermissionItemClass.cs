// Framework stand-in: EvmeVio.CPermissionItem, one entry of the security's permission lists.
namespace Tordezo.Stubs.Framework
{
    public class CPermissionItemClass : EvmeVio.CPermissionItem
    {
        internal CPermissionItemClass(string guid, string description)
        {
            GUID = guid;
            Description = description;
        }

        public string GUID { get; private set; }
        public string Description { get; private set; }
    }
}
