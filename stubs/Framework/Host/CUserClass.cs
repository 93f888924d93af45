// Framework stand-in: a user of the suite (RalleRix.CUser), a row of DynaUsers.
namespace Tordezo.Stubs.Framework
{
    /// <summary>
    /// Keeps a user's fields, set once by the constructor (an empty display name becomes the user
    /// name, a null email empty text); PowerUser checks the built-in type, then the application's
    /// security, on each read.
    /// </summary>
    public class CUserClass : RalleRix.CUser
    {
        internal CUserClass(string guid, string userName, string displayName, string email, RalleRix.UserTypeEnum userType)
        {
            GUID = guid;
            UserName = userName;
            DisplayName = string.IsNullOrEmpty(displayName) ? userName : displayName;
            Email = email ?? "";
            UserType = userType;
        }

        public string GUID { get; private set; }
        public string UserName { get; private set; }
        public string DisplayName { get; private set; }
        public string Email { get; private set; }
        public RalleRix.UserTypeEnum UserType { get; private set; }
        /// <summary>The built-in administrator, or a user granted the power-user permission (as the Security Center grants it).</summary>
        public bool PowerUser
        {
            get
            {
                var security = (CSecurityClass)new RalleRix.CAppObjectClass().Application.Security;
                return UserType == RalleRix.UserTypeEnum.utBuiltIn || security.CheckSystemAccess(security.PERMISSION_POWER_USER, GUID);
            }
        }

        #region Declared by the interfaces, not called: they throw
        string global::RalleRix._CUser.HashedPasswordStr { get { throw new global::System.NotImplementedException(); } }
        global::MSXML2.IXMLDOMElement global::LormeVio._IXMLSerializable.XMLSerialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._IXMLSerializable.XMLDeserialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUser.set_HashedPassword(ref global::System.Byte[] p0) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUser.LoadRoles() { throw new global::System.NotImplementedException(); }
        global::RalleRix.CUser global::RalleRix._CUser.GetClone() { throw new global::System.NotImplementedException(); }
        global::System.Byte[] global::RalleRix._CUser.get_HashedPassword() { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
