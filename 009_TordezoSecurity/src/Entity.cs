namespace Tordezo.Security
{
    /// <summary>
    /// One user or role of the Security Center, as the trees, the menus and the permission lists
    /// show it. Type, UserType and RoleType say what it is; Permission is its value for the
    /// permission being edited.
    /// </summary>
    public class Entity
    {
        private string _guid;
        private string _fullName;
        private EntityType _type;
        private UserType _userType = UserType.TordezoUser;
        private RoleType _roleType = RoleType.User;
        private bool _isPowerUser = false;
        private PermissionSelection _permission = PermissionSelection.Inherited;

        public Entity(string guid, string fullName, EntityType type)
        {
            _guid = guid;
            _fullName = fullName;
            _type = type;
        }

        public string Guid
        {
            get { return _guid; }
        }

        public string FullName
        {
            get { return _fullName; }
        }

        public EntityType Type
        {
            get { return _type; }
        }

        public UserType UserType
        {
            get { return _userType; }
            set { _userType = value; }
        }

        public RoleType RoleType
        {
            get { return _roleType; }
            set { _roleType = value; }
        }

        public bool IsPowerUser
        {
            get { return _isPowerUser; }
            set { _isPowerUser = value; }
        }

        public PermissionSelection Permission
        {
            get { return _permission; }
            set { _permission = value; }
        }
    }
}
