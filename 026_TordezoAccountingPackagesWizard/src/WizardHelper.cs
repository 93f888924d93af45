/*
 * Hosts the package wizards for COM callers: creating, editing and installing packages, a selector
 * that dispatches to one of them, and checks on whether a package file can be installed. The Allow
 * properties set flags that GetInstallableTypes combines into the component mask given to the
 * install wizard. The company creation flag goes to the install wizard too, and only the
 * selector's Install branch changes it. Most paths call Utils.RestoreDisplayCulture after a dialog
 * closes. Installation checks compare a package's "accttypechart" attribute with a chart type
 * number, by default the one returned by Utils.GetCieAcctTypeChart.
 */
using System;
using System.Drawing.Text;
using System.IO;
using System.Windows.Forms;
using System.Runtime.InteropServices;

using Tordezo.Extensibility.Packages;
using Tordezo.Foundation;
using Tordezo.Foundation.Security;
using static Tordezo.Extensibility.Packages.Component;

namespace Tordezo.Accounting.Packages.Wizard
{
	/// <summary>
	/// COM clients find this class by this Guid and ProgId, so changing either changes how it is
	/// registered and created.
	/// </summary>
	[Guid("01FC16C9-C2C6-4B06-913D-501C27063E2C")]
	[ComVisible(true)]
	[ProgId("Tordezo.Accounting.Packages.Wizard.WizardHelper.11")]
	public class WizardHelper
	{
	    #region Data members

	    /// <summary>
	    /// Each Allow flag adds one ComponentType to the mask built by GetInstallableTypes. They
	    /// all start true, so each type is allowed unless a caller clears its flag.
	    /// </summary>
	    private bool _allowAddons            =true;

	    private bool _allowCustomRecords     =true;
	    private bool _allowFiles             =true;
	    private bool _allowTemplateRecords   =true;

		/// <summary>
		/// Passed to the install wizard as CompanyCreationMode. It starts true, and only
		/// DisplayWizardSelector's Install branch sets it to false; nothing in this class sets it
		/// back, so later installs on the same instance see false.
		/// </summary>
		private bool _companyCreationMode    =true;

	    #endregion

		#region Properties

		public bool AllowCustomRecords
		{
            get { return this._allowCustomRecords; }
            set { this._allowCustomRecords = value; }
		}

	    public bool AllowFiles
	    {
	        get { return this._allowFiles; }
	        set { this._allowFiles = value; }
	    }

	    public bool AllowTemplateRecords
		{
            get { return this._allowTemplateRecords; }
            set { this._allowTemplateRecords = value; }
		}

        public bool AllowAddons
        {
            get { return this._allowAddons; }
            set { this._allowAddons = value; }
        }


		#endregion
		
		#region Methods

		/// <summary>
		/// Loads the package and passes its Name, together with the application's display culture,
		/// to GetLangFromXML to get the text shown for that culture.
		/// </summary>
		public string GetPackageName(string path)
		{
			Package package = new Package(path);
			string name = Instances.Application.Languages.GetLangFromXML(package.Name, Instances.Application.Languages.DisplayCulture);
			return name;
		}

        /// <summary>
        /// Returns false without showing a dialog when the license check fails; that path does not
        /// call RestoreDisplayCulture.
        /// </summary>
        public bool DisplayCreateWizard(IWin32Window owner)
        {
            bool result = false;

            if (LicensingHelper.CheckLicenses())
            {
                using (WizardCreate wizard = new WizardCreate())
                {
                    wizard.ShowDialog(owner);

                    Utils.RestoreDisplayCulture();

                    // DialogResult is read inside the using block, before the wizard is disposed.
                    result = wizard.DialogResult == DialogResult.OK;
                }
            }
            return result;
        }

        /// <summary>
        /// The editor opens only if the file exists, licenses pass and ValidatePackageDeveloper
        /// accepts the package. A failed developer check shows a warning, and every failure falls
        /// through to the culture restore and a false return.
        /// </summary>
        public bool DisplayEditWizard(IWin32Window owner, string path)
        {
            bool result = false;

            if (File.Exists(path))
            {
                if (LicensingHelper.CheckLicenses())
                {
                    Package package = new Package(path);
                    if (Tordezo.Extensibility.Packages.Utils.ValidatePackageDeveloper(package))
                    {
                        using (WizardCreate wizard = new WizardCreate(package, path))
                        {
                            wizard.ShowDialog(owner);

                            Utils.RestoreDisplayCulture();

                            return wizard.DialogResult == DialogResult.OK;
                        }
                    }
                    else
                    {
                        Instances.Application.ShowMessage(
                            Lang.GetText(1092), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    }
                }
            }

            Utils.RestoreDisplayCulture();
            return result;
        }

        /// <summary>
        /// An empty path first opens a PackageSelector. If that dialog is cancelled, path stays
        /// empty and the method returns false without loading a package.
        /// </summary>
        public bool DisplayInstallWizard(IWin32Window owner, string path)
        {
            bool result = false;

            if (string.IsNullOrEmpty(path))
            {
                using (PackageSelector selector = new PackageSelector())
                {
                    if (selector.ShowDialog(owner) == DialogResult.OK)
                    {
                        path = selector.Path;
                    }
                }
            }

            if (!string.IsNullOrEmpty(path))
            {
                Package package = new Package(path);

                // Unsigned packages are never handed to the install wizard; the user gets a
                // warning instead.
                if (package.Signed)
                {
                    using (WizardInstall wizard = new WizardInstall(package))
                    {
                        wizard.CompanyCreationMode = this._companyCreationMode;
						
						         wizard.InstallableTypes = this.GetInstallableTypes();

                             // Cancelling is disabled only when template records may be installed
                             // and the package contains some. For example, a mask with
                             // TemplateRecord and a package holding template records gives
                             // AllowCancel false; a mask without TemplateRecord always gives true.
                             if ((wizard.InstallableTypes & ComponentType.TemplateRecord) == ComponentType.TemplateRecord)
                             {
                                 wizard.AllowCancel = !Utils.PackageHasTemplateRecords(package);
                             }
                             else
                             {
                                 wizard.AllowCancel = true;
                             }
                        
						wizard.ShowDialog(owner);

                            Utils.RestoreDisplayCulture();

                            return wizard.DialogResult == DialogResult.OK;
                        }
                }
                else
                {
                    Instances.Application.ShowMessage(
                        Lang.GetText(1097), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }

            Utils.RestoreDisplayCulture();
            return result;
        }

        /// <summary>
        /// Returns the wizard type only when the selector and the chosen wizard both close with OK;
        /// otherwise it returns None.
        /// </summary>
        public WizardSelector.WizardType DisplayWizardSelector(IWin32Window owner)
        {
            WizardSelector.WizardType type = WizardSelector.WizardType.None;

            using (WizardSelector selector = new WizardSelector())
            {
                if (selector.ShowDialog(owner) == DialogResult.OK)
                {
                    switch (selector.Type)
                    {
                        case WizardSelector.WizardType.Create:
                            if (this.DisplayCreateWizard(owner))
                            {
                                type = selector.Type;
                            }
                            break;
                        case WizardSelector.WizardType.Edit:
                            // Limits the choice to a single .pkg file, and its path is handed to
                            // the edit wizard.
                            OpenFileDialog dialog = new OpenFileDialog();
                            dialog.DefaultExt = "pkg";
                            dialog.Filter = Lang.GetText(1086) + " (*.pkg)|*.pkg";
                            dialog.Multiselect = false;
                            dialog.Title = Instances.Application.Title;
                            if (dialog.ShowDialog(owner) == DialogResult.OK)
                            {
                                if (this.DisplayEditWizard(owner, dialog.FileName))
                                {
                                    type = selector.Type;
                                }
                            }
                            break;
                        case WizardSelector.WizardType.Install:
                            // Install reached from the selector always runs with company creation
                            // mode off.
                            this._companyCreationMode = false;
                            if (this.DisplayInstallWizard(owner, string.Empty))
                            {
                                type = selector.Type;
                            }
                            break;
                    }
                }
            }

            Utils.RestoreDisplayCulture();

            return type;
        }

		  public bool PackageHasRecords(string path)
		  {
		  	return Utils.PackageHasRecords(path);
		  }

		  private bool ValidatePackageAcctChartType(Package package)
        {
            return this.ValidatePackageAcctChartType(package, Utils.GetCieAcctTypeChart());
        }

        /// <summary>
        /// Returns false when the package is null, lacks the "accttypechart" attribute, or the
        /// value does not parse as an integer. For example, "3" against chart 3 gives true, and
        /// "abc" gives false.
        /// </summary>
        private bool ValidatePackageAcctChartType(Package package, int acctTypeChart)
        {
            int value;

            if (package != null)
            {
                if (package.Attributes.ContainsKey("accttypechart"))
                {
                    if (int.TryParse(package.Attributes["accttypechart"], out value))
                    {
                        return value == acctTypeChart;
                    }
                }
            }

            return false;
        }

        /// <summary>
        /// Both ref outputs are reset to false first, so a missing file reports false for both. The
        /// result is true only when the package is signed and its chart type matches.
        /// </summary>
        public bool ValidatePackageForInstallation(string path, int acctTypeChart, ref bool signed, ref bool acctTypeChartMatch)
        {
            bool result;

            signed = false;
            acctTypeChartMatch = false;

            if (File.Exists(path))
            {
                Package package = new Package(path);
                signed = package.Signed;
                acctTypeChartMatch = this.ValidatePackageAcctChartType(package, acctTypeChart);
            }

            result = signed && acctTypeChartMatch;
            return result;
        }

        /// <summary>
        /// Uses the chart type from Utils.GetCieAcctTypeChart.
        /// </summary>
        public bool ValidatePackageForInstallation(string path, ref bool signed, ref bool acctTypeChartMatch)
        {
            return this.ValidatePackageForInstallation(path, Utils.GetCieAcctTypeChart(), ref signed, ref acctTypeChartMatch);
        }

	    /// <summary>
	    /// ORs one flag into the mask for each allowed type. For example, with only AllowFiles
	    /// cleared the result is Addon | TemplateRecord | CustomRecord, and with every flag cleared
	    /// it is None.
	    /// </summary>
	    private ComponentType GetInstallableTypes()
	    {
	        ComponentType result = ComponentType.None;

	        if (this._allowAddons)
	        {
                result |= ComponentType.Addon;
	        }

            if (this._allowTemplateRecords)
	        {
                result |= ComponentType.TemplateRecord;
	        }

            if (this._allowCustomRecords)
            {
                result |= ComponentType.CustomRecord;
            }

            if (this._allowFiles)
	        {
                result |= ComponentType.Binary;
            }

            return result;
	    }

	    #endregion
	}
}
