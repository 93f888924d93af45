/*
 * Shows one package's details and components and lets the user choose what to install or
 * uninstall, then passes the package to PackageInstall. The Load handler fills the header labels
 * and builds one list row per component. Each row's Tag holds a ComponentInfo, and each
 * component's Action is the state shared by every step: row creation sets a default, the row's
 * popup menu changes it, HasActionsToProcess reads it, and PackageInstall acts on it. The
 * installed-addon collection is fetched while the list is built, reused on every click, and
 * released when the form closes.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Tordezo.Foundation;
using Tordezo.Extensibility.Packages;
using Component = Tordezo.Extensibility.Packages.Component;

namespace Tordezo.Accounting.Packages.Wizard
{
	/// <summary>
	/// WizardInstall is the main form used to install a package.
	/// </summary>
	[ComVisible(false)]
	public partial class WizardInstall : Form
	{
		// _package is initialized from constructor.
		private Tordezo.Extensibility.Packages.Package _package;
        /// <summary>
        /// Flag mask of the component types this wizard may change. Rows whose type is not fully
        /// covered are ghosted and given action None. It is read only while rows are created during
        /// Load, so set InstallableTypes before the form is shown.
        /// </summary>
        private Tordezo.Extensibility.Packages.Component.ComponentType _installableTypes = Component.ComponentType.Binary |
                                 Component.ComponentType.TemplateRecord |
                                 Component.ComponentType.Addon;
		
		// Is initialized in this.LoadComponents().
        private EvmeVio.IAddons _installedAddons = null;
		
		// Determines whether the user may cancel the wizard.
		private bool _allowCancel = true;

        private System.Nullable<bool> _reinstallBinaryComponents = null;

        /// <summary>
        /// Only takes effect together with AllowCancel being false. The Load handler then hides
        /// Cancel and disables the window's close button, so Install is the only way out.
        /// </summary>
        private bool _companyCreationMode = true;

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="package">Package to be installed.</param>
		public WizardInstall(Tordezo.Extensibility.Packages.Package package)
		{			
            // The package is needed by every later step, so a null package is rejected here rather
            // than failing later inside Load.
            if (package == null) throw new System.ArgumentNullException("package");

			_package = package;

			InitForm();
		}
		
		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="path">Package file location</param>
        public WizardInstall(string path)
		{
            // An empty path throws the same ArgumentNullException as a null path, not an
            // ArgumentException.
            if (String.IsNullOrEmpty(path)) throw new System.ArgumentNullException("path");
			
			// The package is read from the file path here, before any controls exist, so a failure
			// to read it stops construction.
			_package = new Tordezo.Extensibility.Packages.Package(path);

			InitForm();
		}

		#region Properties

		/// <summary>
		/// Gets or sets the components types that could be changed by this instance
		/// of the wizard.
		/// </summary>
        public Tordezo.Extensibility.Packages.Component.ComponentType InstallableTypes
		{
			// Read per row in IsInstallableComponentType; changing it after Load does not
			// re-evaluate rows already shown.
			get { return _installableTypes; }
			set { _installableTypes = value; }
		}

		/// <summary>
		/// When false, the install click skips the backup question and installs at once; with
		/// CompanyCreationMode it also removes every way to cancel.
		/// </summary>
		public bool AllowCancel
		{
			get { return _allowCancel; }
			set { _allowCancel = value; }
		}

        public bool CompanyCreationMode
        {
            get { return _companyCreationMode; }
            set { _companyCreationMode = value; }
        }
		#endregion

		/// <summary>
		/// Initializes form.
		/// </summary>
		private void InitForm()
		{
			// Controls must exist before the size is read, because the designer sets ClientSize
			// there.
			InitializeComponent();

			// Initialize this.MinimumSize and make it currently equal with
			// default.
			this.MinimumSize = this.Size;
		}

		/// <summary>
		/// Loads general package informations.
		/// </summary>
		private void LoadPackageInfo()
		{
            // Name, Abstract and Details may hold text in several languages and are resolved for
            // the display culture; Version, Author and Website are shown exactly as stored.
            NameValueLabel.Text = Instances.Application.Languages.GetLangFromXML(_package.Name, Instances.Application.Languages.DisplayCulture);
			VersionValueLabel.Text = _package.Version;
            AbstractValueLabel.Text = Instances.Application.Languages.GetLangFromXML(_package.Abstract, Instances.Application.Languages.DisplayCulture);
            DescriptionTextBox.Text = Instances.Application.Languages.GetLangFromXML(_package.Details, Instances.Application.Languages.DisplayCulture);
			
			AuthorValueLabel.Text = _package.Developer.Author;
			UrlValueLabel.Text = _package.Developer.Website;
		}
		
		/// <summary>
		/// Determines if a certain package component type is installable or not.
		/// </summary>
		/// <param name="componentType">Package component type to check.</param>
		/// <returns>True if component type is found in _installableTypes.</returns>
        private bool IsInstallableComponentType(Tordezo.Extensibility.Packages.Component.ComponentType componentType)
		{
            // Subset test: with the default mask, Addon gives (Addon & mask) == Addon, so it is
            // true; CustomRecord gives 0, which differs from CustomRecord, so it is false. A
            // combined value passes only if every one of its flags is in the mask.
            return (componentType & _installableTypes) == componentType;
		}

        /// <summary>
        /// Loads package components in the list view, grouped by type.
        /// </summary>
        private void LoadComponents()
		{
			// BeginUpdate and EndUpdate bracket the whole rebuild so the list repaints once
			// instead of once per row.
			ComponentsListView.BeginUpdate();

			if (_package == null)
			{
				ComponentsListView.Items.Clear();
			}
			else
			{
				ComponentsListView.Items.Clear();
				
				// Fetch installed addons
				FetchInstalledAddons();

				// The loop order fixes the row order: language addons, extension modules, template
				// records, custom records, auto tasks, Outlook components, then binaries. Addons
				// whose addonkind is neither of the two kinds tested here get no row.
				foreach (Component component in _package.Components.FindAll(delegate(Component componentDelegate)
					{ return componentDelegate.Type == Component.ComponentType.Addon &&
						Convert.ToInt32(componentDelegate.Attributes["addonkind"]) == (int)EvmeVio.AddonKind.akLanguageAddon; }))
				{
					// Addon rows receive the installed-addon collection so IsInstalled can check
					// against it; the other types below get null instead.
					CreateListItemFromComponent(component, _installedAddons);
				}

                foreach (Component component in _package.Components.FindAll(delegate(Component componentDelegate)
                    { return componentDelegate.Type == Component.ComponentType.Addon &&
                        Convert.ToInt32(componentDelegate.Attributes["addonkind"]) == (int)EvmeVio.AddonKind.akExtensionModule; }))
                {
                    CreateListItemFromComponent(component, _installedAddons);
                }

				foreach (Component component in _package.Components.FindAll(delegate(Component componentDelegate)
					{ return componentDelegate.Type == Component.ComponentType.TemplateRecord; }))
				{
					CreateListItemFromComponent(component, null);
				}

				foreach (Component component in _package.Components.FindAll(delegate(Component componentDelegate)
                    { return componentDelegate.Type == Component.ComponentType.CustomRecord; }))
				{
					CreateListItemFromComponent(component, null);
				}

                foreach (Component component in _package.Components.FindAll(delegate(Component componentDelegate)
                    { return componentDelegate.Type == Component.ComponentType.AutoTask; }))
				{
					CreateListItemFromComponent(component, null);
				}

				foreach (Component component in _package.Components.FindAll(delegate(Component componentDelegate)
					{ return componentDelegate.Type == Component.ComponentType.DataObjOutlook; }))
				{
					CreateListItemFromComponent(component, null);
				}

				foreach (Component component in _package.Components.FindAll(delegate(Component componentDelegate)
					{ return componentDelegate.Type == Component.ComponentType.Binary; }))
				{
					CreateListItemFromComponent(component, null);
				}
			}

			ComponentsListView.EndUpdate();
		}

		/// <summary>
		/// Create a new list item from a component object.
		/// </summary>
        private void CreateListItemFromComponent(Tordezo.Extensibility.Packages.Component component, EvmeVio.IAddons installedAddons)
		{
			// Stays false unless an installable component is already installed; it is later passed
			// as the isInstalled flag that picks the action text.
			System.Nullable<bool> componentIsChecked = false;

			// The row is keyed by component ID and starts with image index 0 and empty text; the
			// switch below sets the real text, image and group.
			ListViewItem item = this.ComponentsListView.Items.Add(component.ID, "", 0);
			ComponentInfo componentInfo = new ComponentInfo();
			componentInfo.Component = component;
			// The click handler casts this Tag back to ComponentInfo, so every row must carry one.
			item.Tag = componentInfo;

			if (IsInstallableComponentType(component.Type))
			{
				componentInfo.IsInstallable = true;
                // Installed components default to action None and the rest to Install, so by
                // default only what is missing gets installed.
                if (component.IsInstalled(Instances.Application.Database.DatabaseObject.Connection, installedAddons))
				{
					// Mark component as checked, since it's installed and
					// action == none.
					componentIsChecked = true;

					// Sub-item order matters: index 1 is status, index 2 is action, and index 3 is
					// install location. The click handler rewrites SubItems[2].
					item.SubItems.Add(Lang.GetText((int)LangId.Installed));
					component.Action = Component.ComponentAction.None;
				}
				else
				{
					item.SubItems.Add(Lang.GetText((int)LangId.NotInstalled));
					component.Action = Component.ComponentAction.Install;
				}
			}
			else
			{
				// Ghost component that cannot be installed/uninstalled
				// from this wizard.
				Utils.GhostListItem(this.ComponentsListView, item);

				item.SubItems.Add(Lang.GetText((int)LangId.UpdatingNotAvailable));
				component.Action = Component.ComponentAction.None;
			}

			// Initialize sub components' action.
			component.SubComponents.ForEach(delegate(Component subComponent)
				{ subComponent.Action = component.Action; });
			
			item.SubItems.Add(GetActionDescription(component.Action, (bool)componentIsChecked));
			item.SubItems.Add(Utils.GetComponentInstallLocation(component));

			// Image keys come from LVImageList and group names from the designer's ListViewGroup
			// names, so a renamed key or group silently leaves the row without an icon or group.
			switch (component.Type)
			{
				case Component.ComponentType.Binary:
					item.Text = component.Description;
					item.ImageKey = "file";
					item.Group = this.ComponentsListView.Groups["FilesGroup"];
					break;

				case Component.ComponentType.TemplateRecord:
					// For example, a description "Customers" with 12 sub-components shows as
					// "Customers (12 " followed by the localized records word and ")".
					item.Text = component.Description + " (" +
						component.SubComponents.Count + " " + Lang.GetText((int)LangId.Records) + ")";
					item.ImageKey = "record";
					item.Group = this.ComponentsListView.Groups["RecordsGroup"];
					break;

				case Component.ComponentType.Addon:
					item.Text = component.Description;
					if (Convert.ToInt32(component.Attributes["addonkind"]) == (int)EvmeVio.AddonKind.akLanguageAddon)
					{
						item.ImageKey = "language";
						item.Group = this.ComponentsListView.Groups["LanguagesGroup"];
					}
					else
					{
						item.ImageKey = "addon";
						item.Group = this.ComponentsListView.Groups["AddonsGroup"];
					}
					break;

				case Component.ComponentType.AutoTask:
                    // Auto task descriptions are stored as multi-language text and resolved for
                    // the display culture, unlike the other types.
                    item.Text = Instances.Application.Languages.GetLangFromXML(component.Description, Instances.Application.Languages.DisplayCulture);
					item.ImageKey = "autotask";
					item.Group = this.ComponentsListView.Groups["AutoTasksGroup"];
					break;

				case Component.ComponentType.CustomRecord:
					item.Text = component.Description + " (" +
						component.SubComponents.Count + " " + Lang.GetText((int)LangId.Records) + ")";
					item.ImageKey = "record";
					item.Group = this.ComponentsListView.Groups["RecordsGroup"];
					break;

				case Component.ComponentType.DataObjOutlook:
					item.Text = component.Description;
					// Outlook components reuse the auto task icon, since the image list has no key
					// of their own.
					item.ImageKey = "autotask";
					item.Group = this.ComponentsListView.Groups["DataObjOutlooksGroup"];
					break;

				default:
					// The half-built row is removed first so an unknown type leaves no row without
					// text, image or group behind the exception.
					item.Remove();
					throw new Tordezo.Extensibility.Packages.InvalidComponentTypeException();
			}

			// Locked rows are ghosted even when their type is installable; the click handler
			// ignores them, so they keep their default action.
			if (component.Locked)
			{
				Utils.GhostListItem(this.ComponentsListView, item);
			}
		}
		
		/// <summary>
		/// Maps an action to its localized column text; Install on a component that is already
		/// installed reads as reinstall. Values outside the three known actions show the fixed text
		/// "Unknown".
		/// </summary>
		private string GetActionDescription(Component.ComponentAction action, System.Boolean isInstalled)
		{
			string returnValue;
			
			switch (action)
			{
				case Component.ComponentAction.None:
					returnValue = Lang.GetText((int)LangId.CANAOperation);
					break;
				case Component.ComponentAction.Install:
					if (isInstalled)
						returnValue = Lang.GetText((int)LangId.CANAReinstall);
					else
						returnValue = Lang.GetText((int)LangId.CANAInstall);
					break;
				case Component.ComponentAction.UnInstall:
					returnValue = Lang.GetText((int)LangId.CANAUninstall);
					break;
				default:
					returnValue = "Unknown";
					break;
			}

			return returnValue;
		}
		
		/// <summary>
		/// Fetches installed addons from database.
		/// </summary>
        private void FetchInstalledAddons()
		{
            // When there is no database connection the collection is not fetched and keeps its
            // earlier value, which is null on first load; the helper COM object is released
            // straight away either way.
            PelvaTix.CUtils utils = new PelvaTix.CUtils();
            
            if (Instances.Application.Database.DatabaseObject.Connection != null)
                _installedAddons = utils.GetInstalledAddons(Instances.Application.Database.DatabaseObject.Connection);

			if (Marshal.IsComObject(utils)) Marshal.ReleaseComObject(utils);
		}

		/// <summary>
		/// Determines if at least one component action is to be performed
		/// (except in case of none option).
		/// </summary>
        private bool HasActionsToProcess()
		{
			// Only top-level components are checked; sub-components always carry the parent's
			// action, so they add nothing.
			bool hasActions = false;

			foreach (Component component in _package.Components)
			{
                hasActions |= (component.Action != Component.ComponentAction.None);
			}

			return hasActions;
		}
		
        private void WizardInstall_Load(object sender, EventArgs e)
        {
            Tordezo.Foundation.Utils.InitializeForm(this, "Common");

            if (_companyCreationMode && !_allowCancel)
            {
                CancelUIButton.Visible = false;
                // The Install button takes the hidden Cancel button's place so it stays at the
                // bottom-right corner.
                InstallUIButton.Location = CancelUIButton.Location;

                Utils.DisableFormCloseButton(this);
            }

            LoadPackageInfo();
            LoadComponents();
        }

		private void ComponentsListView_MouseClick(object sender, MouseEventArgs e)
		{
			// The hit test finds the row under the cursor; a click on empty space gives a null
			// item and does nothing.
			ListViewHitTestInfo hitTest = ComponentsListView.HitTest(e.Location);
            ListViewItem item = hitTest.Item;

			if (item != null)
			{
				ComponentInfo componentInfo = (ComponentInfo)item.Tag;
				// Ghosted rows, which are not installable, open no menu.
				if (componentInfo.IsInstallable)
				{
					Component component = componentInfo.Component;
                    if (!component.Locked)
                    {
                        // Installation status is checked again at click time, so the menu and
                        // labels reflect the database now rather than at load.
                        bool isInstalled = component.IsInstalled(Instances.Application.Database.DatabaseObject.Connection, _installedAddons);

                        LormeVio.CMenuItems menuItems = new LormeVio.CMenuItems();
                        // Each menu value is the action's byte value as a string and is converted
                        // back after the user picks an entry. Uninstall is only offered when the
                        // component is installed.
                        menuItems.Add("None", GetActionDescription(Component.ComponentAction.None, isInstalled), Convert.ToString((byte)Component.ComponentAction.None));
                        menuItems.Add("Install", GetActionDescription(Component.ComponentAction.Install, isInstalled), Convert.ToString((byte)Component.ComponentAction.Install));

                        // Do not show uninstall option if uninstall is not available.
                        if (isInstalled)
                        {
                            menuItems.Add("Uninstall", GetActionDescription(Component.ComponentAction.UnInstall, isInstalled), Convert.ToString((byte)Component.ComponentAction.UnInstall));
                        }

                        if (menuItems.Count > 0)
                        {
                            // Display shows the popup anchored to this form's window handle and
                            // returns null when the user dismisses it without choosing, which
                            // leaves the action as it was.
                            LormeVio.CMenuItem selectedMenuItem = menuItems.Display(this.Handle.ToInt32());

                            if (selectedMenuItem != null)
                            {
                                component.Action = (Component.ComponentAction)Convert.ToByte(selectedMenuItem.Value);

                                component.SubComponents.ForEach(delegate(Component subComponent)
                                    { subComponent.Action = component.Action; });
                            }

                            // The action column is refreshed even if nothing was chosen, which
                            // also brings the reinstall text up to date with the new installed
                            // state.
                            item.SubItems[2].Text = GetActionDescription(component.Action, isInstalled);
                        }

                        // Release COM object.
                        if (menuItems != null)
                        {
                            if (Marshal.IsComObject(menuItems))
                                Marshal.ReleaseComObject(menuItems);
                        }
                    }
				}
			}
		}

		private void CancelUIButton_Click(object sender, EventArgs e)
		{
			// Just close the form.
			this.Close();
		}

		private void InstallUIButton_Click(object sender, EventArgs e)
		{
			if (HasActionsToProcess())
			{
				// Backup data or decide to do not
                BelraRen.CEditSetHelper editSetHelper = new BelraRen.CEditSetHelper();

                // The flag is set for the whole install and reset in finally, so it is cleared
                // even if the backup question or the install throws.
                Instances.Application.AppObject.Properties.SetProperty("IgnoreBackupOnCommit", true);
                try
                {
                    bool performInstall = true;

                    if (_allowCancel)
                    {
                        // When cancelling is allowed the user is asked about a backup first;
                        // declining sets DialogResult to None so the wizard stays open.
                        performInstall = editSetHelper.AskForBackup(true);
                    }

                    if (performInstall)
                    {
                        using (PackageInstall pkgInstall = new PackageInstall(_package))
                        {
                            pkgInstall.ShowDialog(this);
                        }

                        // Setting DialogResult to OK closes this modal form after the installer
                        // dialog returns.
                        this.DialogResult = DialogResult.OK;
                    }
                    else
                    {
                        this.DialogResult = DialogResult.None;
                    }
                }
                finally
                {
                    Instances.Application.AppObject.Properties.SetProperty("IgnoreBackupOnCommit", false);

                    if (Marshal.IsComObject(editSetHelper)) Marshal.ReleaseComObject(editSetHelper);
                }
			}
			else
			{
                // With every action set to None there is nothing to install, so the user is told
                // and the form still closes with OK.
                Instances.Application.ShowMessage(Lang.GetText((int)LangId.NoInstallableComponentsSelected), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information);
				
				// Change dialog result to ok since user clicked on install button.
				this.DialogResult = DialogResult.OK;
			}
		}

		/// <summary>
		/// The addon collection lives as long as the form because every click reuses it, so it is
		/// released only here.
		/// </summary>
		private void WizardInstall_FormClosed(object sender, FormClosedEventArgs e)
		{
			// Release installed addons COM object.
			if (_installedAddons != null)
				if (Marshal.IsComObject(_installedAddons)) Marshal.ReleaseComObject(_installedAddons);
		}

		/// <summary>
		/// Any failure while starting the browser is swallowed, so clicking a bad website link
		/// simply does nothing.
		/// </summary>
		private void UrlValueLabel_Click(object sender, EventArgs e)
		{
			try
			{
				Uri websiteUri;
				if (TryGetWebsiteUri(_package.Developer.Website, out websiteUri))
				{
					System.Diagnostics.Process.Start(websiteUri.AbsoluteUri);
				}
			}
			catch
			{}
		}

		/// <summary>
		/// Builds a web address (http or https) from the developer website text.
		/// A value without a scheme is taken as an http address.
		/// </summary>
		private static bool TryGetWebsiteUri(string website, out Uri uri)
		{
			uri = null;
			if (String.IsNullOrWhiteSpace(website))
				return false;

			string value = website.Trim();
			if (!Uri.TryCreate(value, UriKind.Absolute, out uri))
			{
				if (!Uri.TryCreate(Uri.UriSchemeHttp + Uri.SchemeDelimiter + value, UriKind.Absolute, out uri))
					return false;
			}

			return (uri.Scheme == Uri.UriSchemeHttp || uri.Scheme == Uri.UriSchemeHttps) &&
				!String.IsNullOrEmpty(uri.Host);
		}
	}
}
