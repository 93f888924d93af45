// Framework stand-in: EvmeVio.CGlobal, the suite's global constants: the GUIDs of the permissions.
namespace EvmeVio
{
    public class CGlobalClass : CGlobal
    {
        public string PERMISSION_VIEW { get { return "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A10}"; } }
        public string PERMISSION_EDIT { get { return "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A11}"; } }
        public string PERMISSION_CREATE_GROUP_AUTOTASK { get { return "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A07}"; } }
        public string PERMISSION_CREATE_PERSONAL_AUTOTASK { get { return "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A08}"; } }

        #region Declared by the interfaces, not called: they throw
        #endregion
        public virtual int PERMISSION_ADD { get { throw new System.NotImplementedException(); } }
    }
}
