using System.Runtime.InteropServices;

namespace Tordezo.Accounting.Packages.Wizard
{
	/// <summary>
	/// What a row of the install wizard's component list holds: the package component and
	/// whether this install may act on it.
	/// </summary>
	[ComVisible(false)]
	public class ComponentInfo
	{
		private Tordezo.Extensibility.Packages.Component _component;
		private bool _isInstallable;

		public Tordezo.Extensibility.Packages.Component Component
		{
			get { return _component; }
			set { _component = value; }
		}

		public bool IsInstallable
		{
			get { return _isInstallable; }
			set { _isInstallable = value; }
		}
	}
}
