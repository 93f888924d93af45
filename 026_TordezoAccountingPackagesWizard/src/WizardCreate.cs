/*
 * A package is edited in a dialog: either a new one at version 1.0.0, or a loaded one whose
 * version is incremented on opening. Name, abstract and details are language XML strings, and the
 * boxes show one culture at a time. Switching the culture writes the boxes back before the new
 * culture's texts are loaded. Components come from selector dialogs through a load delegate in
 * AddComponent; each is kept in the package and as a list item tagged with the same object. Save
 * checks the required boxes, asks for a file, copies the boxes into the package, and closes with
 * OK only when the write succeeds.
 */
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Tordezo.Extensibility.Packages;
using Tordezo.Foundation;
using Component = Tordezo.Extensibility.Packages.Component;

namespace Tordezo.Accounting.Packages.Wizard
{
	/// <summary>
	/// The developers' package wizard: creates a package, or edits the one loaded from a path
	/// (its version is then incremented). It holds the package's texts in the chosen culture, its
	/// author and web site, and its components: files with their install folder, installed
	/// languages, automated tasks and Outlook action sets. Save writes the .pkg and closes with OK.
	/// </summary>
	[ComVisible(false)]
	public class WizardCreate : Form
	{
		private Package _package;
		/// <summary>
		/// This stays empty for a new package, so the save dialog suggests no name; the editing
		/// constructor sets it to the loaded file's path.
		/// </summary>
		private string _path = string.Empty;
		private ComboBox CultureComboBox;
		private TextBox NameTextBox;
		private TextBox VersionTextBox;
		private TextBox AbstractTextBox;
		private TextBox DetailsTextBox;
		private TextBox AuthorTextBox;
		private TextBox UrlTextBox;
		private ListView ComponentsListView;
		private Button AddFileButton;
		private Button AddLanguagesButton;
		private Button AddAutoTasksButton;
		private Button AddDataObjOutlooksButton;
		private Button RemoveButton;
		private Button SaveButton;
		private Button CancelUIButton;

		public WizardCreate()
		{
			_package = new Package();
			_package.Version = "1.0.0";
			InitializeComponent();
		}

		public WizardCreate(Package package, string path)
		{
			_package = package;
			_path = path;
			// The version is incremented before the form is shown, so Load puts the new version
			// into VersionTextBox.
			_package.Version = Utils.IncrementVersion(_package.Version);
			InitializeComponent();
		}

		private void WizardCreate_Load(object sender, EventArgs e)
		{
			Tordezo.Foundation.Utils.InitializeForm(this, Lang.Project);
			Utils.InitCulturesComboBox(CultureComboBox);
			LoadTexts();
			// Attached once the texts are loaded: choosing a culture stores the boxes' texts first.
			CultureComboBox.SelectedIndexChanged += new System.EventHandler(this.CultureComboBox_SelectedIndexChanged);
			VersionTextBox.Text = _package.Version;
			AuthorTextBox.Text = _package.Developer.Author;
			UrlTextBox.Text = _package.Developer.Website;
			foreach (Component component in _package.Components)
				AddListItem(component);
		}

		/// <summary>
		/// The texts are language XML: the boxes show and edit those of the XML culture.
		/// </summary>
		private void LoadTexts()
		{
			NameTextBox.Text = GetLang(_package.Name);
			AbstractTextBox.Text = GetLang(_package.Abstract);
			DetailsTextBox.Text = GetLang(_package.Details);
		}

		private void StoreTexts()
		{
			_package.Name = SetLang(_package.Name, NameTextBox.Text);
			_package.Abstract = SetLang(_package.Abstract, AbstractTextBox.Text);
			_package.Details = SetLang(_package.Details, DetailsTextBox.Text);
		}

		private static string GetLang(string xml)
		{
			// The culture is the application-wide XMLCulture, which
			// CultureComboBox_SelectedIndexChanged changes; it is not stored on this form.
			return Tordezo.Foundation.Instances.Application.Languages.GetLangFromXML(xml, Tordezo.Foundation.Instances.Application.Languages.XMLCulture);
		}

		private static string SetLang(string xml, string value)
		{
			// A null XML is passed as an empty string, so a package with no text yet still gets
			// text written for the current culture.
			return Tordezo.Foundation.Instances.Application.Languages.SetLang2XML(xml ?? string.Empty, value, Tordezo.Foundation.Instances.Application.Languages.XMLCulture.Key);
		}

		private void CultureComboBox_SelectedIndexChanged(object sender, EventArgs e)
		{
			CultureWrapper culture = CultureComboBox.SelectedItem as CultureWrapper;
			// If the selected item is not a CultureWrapper, or has no culture, neither the texts
			// nor the culture change.
			if (culture == null || culture.Culture == null)
				return;
			// The order matters: storing after SetXMLCulture would write the boxes' old-culture
			// texts under the new culture and overwrite its text.
			StoreTexts();
			Tordezo.Foundation.Instances.Application.Languages.SetXMLCulture(culture.Culture.Key);
			LoadTexts();
		}

		private void AddListItem(Component component)
		{
			// The component ID is the item's key, which lets AddFileButton_Click find the item
			// again through Items[component.ID].
			ListViewItem item = ComponentsListView.Items.Add(component.ID, component.Description, 0);
			item.Tag = component;
			item.SubItems.Add(Utils.GetComponentInstallLocation(component));
		}

		/// <summary>
		/// Loads a component from its data and adds it; a component that is too big or cannot
		/// be read is refused with a message.
		/// </summary>
		private bool AddComponent(Component component, Func<bool> load)
		{
			try
			{
				// The load runs inside the try, so a size error thrown while reading is caught
				// here. Other exceptions propagate. After a false return or a size error, the
				// component is added to neither the package nor the list.
				if (!load())
				{
					Instances.Application.ShowMessage(Lang.GetText(Lang.FailedToLoadComponent), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
					return false;
				}
			}
			catch (InvalidComponentDataSizeException)
			{
				Instances.Application.ShowMessage(Lang.GetText(Lang.CannotAddComponentOfSize), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				return false;
			}
			_package.Components.Add(component);
			AddListItem(component);
			return true;
		}

		private void AddFileButton_Click(object sender, EventArgs e)
		{
			using (OpenFileDialog dialog = new OpenFileDialog())
			{
				dialog.Filter = Lang.GetText(Lang.AllFiles) + " (*.*)|*.*";
				dialog.Multiselect = true;
				if (dialog.ShowDialog(this) != DialogResult.OK)
					return;
				using (InstallPathSelector selector = new InstallPathSelector())
				{
					selector.Path = "$data_path";
					if (selector.ShowDialog(this) != DialogResult.OK)
						return;
					// All the chosen files share the one install path picked above. Each file
					// becomes its own component, and a file that fails only shows its message
					// while the loop goes on.
					foreach (string file in dialog.FileNames)
					{
						Component component = new Component(Component.ComponentType.Binary);
						if (AddComponent(component, delegate { return component.Load(Component.ComponentType.Binary, file); }))
						{
							component.InstallPath = selector.Path;
							// AddComponent already listed the item before InstallPath was set, so
							// its location column is rewritten here.
							ComponentsListView.Items[component.ID].SubItems[1].Text = Utils.GetComponentInstallLocation(component);
						}
					}
				}
			}
		}

		private void AddLanguagesButton_Click(object sender, EventArgs e)
		{
			using (InstalledLanguagesSelector selector = new InstalledLanguagesSelector())
			{
				if (selector.ShowDialog(this) == DialogResult.OK)
					foreach (string file in selector.FileNames)
					{
						Component component = new Component();
						// The result is not needed here, because AddComponent has already shown a
						// message for any failure.
						AddComponent(component, delegate { return component.Load(Component.ComponentType.Addon, file); });
					}
			}
		}

		private void AddAutoTasksButton_Click(object sender, EventArgs e)
		{
			using (InstalledAutoTasksSelector selector = new InstalledAutoTasksSelector())
			{
				if (selector.ShowDialog(this) == DialogResult.OK)
					foreach (int id in selector.SelectedIds)
					{
						Component component = new Component();
						// The database read happens inside the delegate, so it runs within
						// AddComponent's try.
						AddComponent(component, delegate { return component.Load(Component.ComponentType.AutoTask, AutoTasksHelper.GetAutoTaskDataFromDB(id)); });
					}
			}
		}

		private void AddDataObjOutlooksButton_Click(object sender, EventArgs e)
		{
			using (DataObjOutlookSelector selector = new DataObjOutlookSelector())
			{
				if (selector.ShowDialog(this) == DialogResult.OK)
					foreach (ValraTro.CDataObjOutlook dataObjOutlook in selector.DataObjOutlookList)
					{
						Component component = new Component();
						AddComponent(component, delegate { return component.Load(DataObjOutlooksHelper.GetDataObjOutlookData(dataObjOutlook), dataObjOutlook); });
					}
			}
		}

		private void RemoveButton_Click(object sender, EventArgs e)
		{
			foreach (ListViewItem item in ComponentsListView.SelectedItems)
			{
				// The item's Tag is the same Component object that was added to the package, so
				// this removes exactly that component.
				_package.Components.Remove((Component)item.Tag);
				item.Remove();
			}
		}

		/// <summary>
		/// The name, version, abstract, details, author and web site are required.
		/// </summary>
		private bool ValidatePackage()
		{
			// Boxes and message ids are paired by index. Only the first empty box in this order is
			// reported and focused; for example, with both name and version blank, only the name
			// message appears. Trim makes a box that holds only spaces count as empty.
			TextBox[] boxes = { NameTextBox, VersionTextBox, AbstractTextBox, DetailsTextBox, AuthorTextBox, UrlTextBox };
			int[] texts = { Lang.NameRequired, Lang.VersionRequired, Lang.AbstractRequired, Lang.DetailsRequired, Lang.AuthorRequired, Lang.UrlRequired };
			for (int i = 0; i < boxes.Length; i++)
				if (boxes[i].Text.Trim().Length == 0)
				{
					Instances.Application.ShowMessage(Lang.GetText(texts[i]), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
					boxes[i].Focus();
					return false;
				}
			return true;
		}

		private void SaveButton_Click(object sender, EventArgs e)
		{
			if (!ValidatePackage())
				return;
			using (SaveFileDialog dialog = new SaveFileDialog())
			{
				dialog.DefaultExt = "pkg";
				dialog.Filter = Lang.GetText(Lang.TordezoPackage) + " (*.pkg)|*.pkg";
				// For an edited package this suggests the file it was loaded from; for a new one
				// the name is empty.
				dialog.FileName = _path;
				if (dialog.ShowDialog(this) != DialogResult.OK)
					return;
				// The boxes are copied only after a file has been chosen. Cancelling the dialog
				// leaves the package as last stored by a culture switch.
				StoreTexts();
				_package.Version = VersionTextBox.Text.Trim();
				_package.Developer.Author = AuthorTextBox.Text.Trim();
				_package.Developer.Website = UrlTextBox.Text.Trim();
				// This runs before Save so that whatever it sets is included in the written file.
				new PackageHandler(_package).SetPackageAttributes();
				// When Save returns false, no message is shown here and the form stays open.
				if (_package.Save(dialog.FileName))
				{
					Instances.Application.ShowMessage(Lang.GetText(Lang.PackageSavedSuccessfully), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information);
					DialogResult = DialogResult.OK;
					Close();
				}
			}
		}

		private static Button NewButton(string text, int x, int y, EventHandler click)
		{
			Button button = new Button();
			button.Location = new System.Drawing.Point(x, y);
			button.Size = new System.Drawing.Size(120, 23);
			button.Text = text;
			// Cancel passes null because it closes the form through its DialogResult, not through
			// a handler.
			if (click != null)
				button.Click += click;
			return button;
		}

		private TextBox NewTextBox(string label, string tag, int y, int height)
		{
			Label caption = new Label();
			// The label sits 3 pixels lower than its box so that their texts line up.
			caption.Location = new System.Drawing.Point(12, y + 3);
			caption.Size = new System.Drawing.Size(110, 17);
			caption.Tag = tag;
			caption.Text = label;
			TextBox box = new TextBox();
			box.Location = new System.Drawing.Point(128, y);
			box.Size = new System.Drawing.Size(570, height);
			// A height above 20 makes the box multiline; for example, Details at 60 is multiline
			// while the other boxes at 20 are not.
			box.Multiline = height > 20;
			Controls.Add(caption);
			Controls.Add(box);
			return box;
		}

		private void InitializeComponent()
		{
			this.SuspendLayout();
			this.CultureComboBox = new System.Windows.Forms.ComboBox();
			this.CultureComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.CultureComboBox.Location = new System.Drawing.Point(548, 12);
			this.CultureComboBox.Size = new System.Drawing.Size(150, 21);
			this.Controls.Add(this.CultureComboBox);
			this.NameTextBox = NewTextBox("Name", "lng=137;", 40, 20);
			this.VersionTextBox = NewTextBox("Version", "Lng=467;", 66, 20);
			this.AbstractTextBox = NewTextBox("Abstract", "lng=620;", 92, 20);
			this.DetailsTextBox = NewTextBox("Details", "lng=1056;", 118, 60);
			this.AuthorTextBox = NewTextBox("Author", "lng=623;", 184, 20);
			this.UrlTextBox = NewTextBox("Web site", "lng=624;", 210, 20);
			this.ComponentsListView = new System.Windows.Forms.ListView();
			this.ComponentsListView.Location = new System.Drawing.Point(12, 242);
			this.ComponentsListView.Size = new System.Drawing.Size(430, 180);
			this.ComponentsListView.View = System.Windows.Forms.View.Details;
			this.ComponentsListView.FullRowSelect = true;
			this.ComponentsListView.Columns.Add("Name", 220).Tag = "Lng=137;";
			this.ComponentsListView.Columns.Add("Location", 200).Tag = "Lng=794;";
			this.Controls.Add(this.ComponentsListView);
			this.AddFileButton = NewButton("Files", 448, 242, new System.EventHandler(this.AddFileButton_Click));
			this.AddFileButton.Tag = "Lng=1078;";
			this.AddLanguagesButton = NewButton("Languages", 448, 271, new System.EventHandler(this.AddLanguagesButton_Click));
			this.AddLanguagesButton.Tag = "Lng=1079;";
			this.AddAutoTasksButton = NewButton("Automated tasks", 448, 300, new System.EventHandler(this.AddAutoTasksButton_Click));
			this.AddAutoTasksButton.Tag = "Lng=1245;";
			this.AddDataObjOutlooksButton = NewButton("Actions sets", 448, 329, new System.EventHandler(this.AddDataObjOutlooksButton_Click));
			this.AddDataObjOutlooksButton.Tag = "Lng=1276;";
			this.RemoveButton = NewButton("Remove", 448, 358, new System.EventHandler(this.RemoveButton_Click));
			this.RemoveButton.Tag = "Lng=72;";
			// The side buttons are wide enough for their whole texts ("From the installed Outlook actions sets...").
			foreach (Button button in new Button[] { this.AddFileButton, this.AddLanguagesButton, this.AddAutoTasksButton, this.AddDataObjOutlooksButton, this.RemoveButton })
				button.Width = 250;
			this.SaveButton = NewButton("Save", 452, 436, new System.EventHandler(this.SaveButton_Click));
			this.SaveButton.Tag = "Lng=1;";
			this.CancelUIButton = NewButton("Cancel", 578, 436, null);
			this.CancelUIButton.Tag = "Lng=2;";
			this.CancelUIButton.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.Controls.AddRange(new System.Windows.Forms.Control[] { this.AddFileButton, this.AddLanguagesButton, this.AddAutoTasksButton, this.AddDataObjOutlooksButton, this.RemoveButton, this.SaveButton, this.CancelUIButton });
			this.CancelButton = this.CancelUIButton;
			this.ClientSize = new System.Drawing.Size(710, 471);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "WizardCreate";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Tag = "Lng=1086;";
			this.Text = "Tordezo Package";
			this.Load += new System.EventHandler(this.WizardCreate_Load);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
	}
}
