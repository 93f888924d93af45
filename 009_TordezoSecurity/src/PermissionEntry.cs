/*
 * Immutable record that holds a permission's identifier, description and category as strings, set
 * once by the constructor and then exposed through read-only properties.
 */
namespace Tordezo.Security
{
	class PermissionEntry
	{
        private string _guid = string.Empty;
        private string _description = string.Empty;
        private string _category = string.Empty;

		/// <summary>
		/// Stores each argument as given, so a null argument replaces the empty-string field
		/// default.
		/// </summary>
		public PermissionEntry( string guid, string description, string category )
		{
            _guid = guid;
            _description = description;
            _category = category;
		}

        public string GUID
        {
            get { return _guid; }
        }

        public string Description
        {
            get { return _description; }
        }

        public string Category
        {
            get { return _category; }
        }
	}
}
