// Framework stand-in: RalleRix.CLoginInfo, who logs in to a database.
namespace RalleRix
{
    public class CLoginInfoClass : CLoginInfo
    {
        public string UserName { get; set; }
        public string Password { get; set; }
        public bool PasswordIsHashed { get; set; }
        public UserTypeEnum UserType { get; set; }

        #region Declared by the interfaces, not called: they throw
        #endregion
    }
}
