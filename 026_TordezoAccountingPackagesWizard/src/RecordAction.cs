namespace Tordezo.Accounting.Packages.Wizard
{
	/// <summary>
	/// What is done with a record of a package; a record starts with none chosen.
	/// </summary>
	public enum RecordAction
	{
		None
	}
}
