/*
 * Holds an entry's id and project name, and converts them to and from the text form
 * "id@projectName". ToString and the string constructor undo each other.
 */
namespace Tordezo.Extensibility.Languages
{
	using Tordezo.Extensibility.Languages.Resources;

	[System.Runtime.InteropServices.ComVisible(false)]
	internal class CurrentEntryInfo
	{
		private string _projectName;
		private int _id;

		internal CurrentEntryInfo(IEntry entry)
		{
			_projectName = entry.ProjectName;
			_id = entry.Id;
		}

		internal CurrentEntryInfo(string entry)
		{
			string[] splittedStrings = entry.Split(System.Convert.ToChar("@"));
			// "12@Sales" gives Id 12 and ProjectName "Sales"; "1@a@b" keeps only "a". Text without
			// '@' leaves Id at 0 and ProjectName null.
			if (splittedStrings.Length > 1)
			{
				_id = ConvertHelper.ToSafeInt32(splittedStrings[0]);
				_projectName = splittedStrings[1];
			}
		}

		internal int Id
		{
			get { return _id; }
		}

		internal string ProjectName
		{
			get { return _projectName; }
		}

		public override string ToString()
		{
			return _id + "@" + _projectName;
		}
	}
}
