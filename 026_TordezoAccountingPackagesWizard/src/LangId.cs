namespace Tordezo.Accounting.Packages.Wizard
{
	/// <summary>
	/// The install wizard's texts, by the ids Lang names for them (project "Common"); CANA* are
	/// the component action names of the action column.
	/// </summary>
	internal enum LangId
	{
		Records = Lang.Records,
		Installed = Lang.Installed,
		NotInstalled = Lang.NotInstalled,
		UpdatingNotAvailable = Lang.Unavailable,
		NoInstallableComponentsSelected = Lang.NoProcessRequired,
		CANAOperation = Lang.NoAction,
		CANAInstall = Lang.Install,
		CANAReinstall = Lang.ReInstall,
		CANAUninstall = Lang.Uninstall
	}
}
