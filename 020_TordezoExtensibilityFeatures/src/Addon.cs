/*
 * Implements a COM-visible feature add-on that reads a package from XML, installs it either as one
 * feature or by splitting a multi-feature package into one add-on per feature, and switches
 * features on and off. Activation is written to two places together: the IsActive column of
 * DynaExtensionModules and a Feature_<id> parameter in DynaPhoenixParams. Reads of the enabled
 * state use only the parameter. Dependency handling reloads the installed features from the
 * database on each call, walks dependency chains recursively, and asks the user through a
 * ViewFeatures dialog before changing related features. XMLDeserialize must run before Install,
 * because splitting reparses the document text it stores.
 */
using System;
using System.Data;
using System.Runtime.InteropServices;
using System.Text;
using MSXML2;
using EvmeVio;
using LormeVio;
using RalleRix;
using NorriTo;
using SysaFen;
using Tordezo.Foundation;
using Tordezo.Core;
using Tordezo.Common;
using Tordezo.Extensibility.Features.Properties;
using System.Collections.Generic;
using PelvaTix;
using System.Windows.Forms;
using Application = Tordezo.Foundation.Application;


namespace Tordezo.Extensibility.Features
{
	[Guid("EB4819B3-AEE0-41B6-BF78-872FADB85F6C")]
	[ProgId("Tordezo.Extensibility.Features.Addon.11")]
	[ComVisible(true)]
	public class Addon : IAddon, IXMLSerializable, IDisposable, IProperties
	{
		/// <summary>
		/// Created on first use by PelvaTixUtils and shared by all instances.
		/// </summary>
		private static PelvaTix.CUtils _addonUtils;
		private AddonKind _kind = AddonKind.akFeatureAddon;
		private bool _isActive;
		private int _priority;
		private Features _features;
		/// <summary>
		/// Holds the whole owner document of the element last given to XMLDeserialize;
		/// InstallFeatureAddons reparses it once for each feature.
		/// </summary>
		private string _documentXML;
		private IAddonId _addonId;
		private IAddonDeveloper _addonDeveloper;
		private IAddonLicensing _addonLicensing;
		private IAddonLoader _addonLoader;
		private bool _disposed = false;

		#region Methods

		/// <summary>
		/// Creates the COM helper objects and gives the licensing and loader helpers a
		/// back-reference to this instance.
		/// </summary>
		public Addon()
		{
			_features = new Features();

			_addonId = (IAddonId)new CAddonIdClass();
			_addonDeveloper = (IAddonDeveloper)new CAddonDeveloperClass();
			_addonLicensing = (IAddonLicensing)new CAddonLicensingClass();
			_addonLoader = (IAddonLoader)new CAddonLoaderClass();

			((IAddonLicensing)_addonLicensing).Addon = this;
			((IAddonLoader)_addonLoader).Addon = this;
		}

		~Addon()
		{
			Dispose();
		}

		void System.IDisposable.Dispose()
		{
			Dispose();
		}

		/// <summary>
		/// Releases each COM helper that is present, then suppresses finalization so the finalizer
		/// does not repeat the work.
		/// </summary>
		private void Dispose()
		{
			if (!_disposed)
			{
				if (_addonUtils != null && Marshal.IsComObject(_addonUtils)) Marshal.ReleaseComObject(_addonUtils);
				if (_addonId != null && Marshal.IsComObject(_addonId)) Marshal.ReleaseComObject(_addonId);
				if (_addonDeveloper != null && Marshal.IsComObject(_addonDeveloper)) Marshal.ReleaseComObject(_addonDeveloper);
				if (_addonLicensing != null && Marshal.IsComObject(_addonLicensing)) Marshal.ReleaseComObject(_addonLicensing);
				if (_addonLoader != null && Marshal.IsComObject(_addonLoader)) Marshal.ReleaseComObject(_addonLoader);

				System.GC.SuppressFinalize(this);
			}

			_disposed = true;
		}

		/// <summary>
		/// An add-on whose first feature is already enabled counts as activated; otherwise the
		/// feature is enabled with dependency checks, which may prompt the user.
		/// </summary>
		bool _IAddon.Activate(bool AllUsers, IAddons InstalledAddons)
		{
			if (GetFeatureEnabledState(_features[0]))
			{
				return true;
			}
			else
			{
				return SetAddonActivationState(true, true);
			}
		}

		/// <summary>
		/// Only an enabled first feature is switched off, again with dependency prompting; a
		/// feature that is already off counts as success.
		/// </summary>
		bool _IAddon.Deactivate(bool AllUsers)
		{
			if (GetFeatureEnabledState(_features[0]))
			{
				return SetAddonActivationState(false, true);
			}

			return true;
		}

		IAddonDeveloper _IAddon.Developer
		{
			get
			{
				return _addonDeveloper;
			}
		}

		IAddonId _IAddon.Identification
		{
			get
			{
				return _addonId;
			}
		}

		/// <summary>
		/// Dependents are always included, so cancelling the dependents dialog aborts the whole
		/// uninstall.
		/// </summary>
		bool _IAddon.Uninstall(bool Silent, IProgress Progress)
		{
			return UninstallAddon(this, true);
		}

		/// <summary>
		/// Chooses a path by feature count: several features go through a dialog and are split into
		/// per-feature add-ons; one feature is validated, committed and enabled; none shows message
		/// 763. Without a database connection it returns false.
		/// </summary>
		bool _IAddon.Install(IAddons InstalledAddons, IProgress Progress)
		{
			if (Application.Database.Connection != null)
			{
				if (_features.Count > 1)
				{
					// When a dependency is missing, the dialog only lists the missing items and
					// the method then returns false; installation proceeds only after OK in
					// Install mode.
					if (_features.HasMissingDependencies)
					{
						using (ViewFeatures dialog = new ViewFeatures())
						{
							dialog.Init(_features, ViewFeatures.ViewMode.InstallMissingDependencies);
							dialog.ShowDialog(new WindowWrapper(GetFocus()));
						}
					}
					else
					{
						using (ViewFeatures dialog = new ViewFeatures())
						{
							dialog.Init(_features, ViewFeatures.ViewMode.Install);
							if (dialog.ShowDialog(new WindowWrapper(GetFocus())) == System.Windows.Forms.DialogResult.OK)
							{
								return InstallFeatureAddons(InstalledAddons, Progress);
							}
						}
					}
				}
				else if (_features.Count == 1)
				{
					// The feature is enabled only after both validation and commit succeed, with
					// checkDependencies false so that no dialog appears.
					if (PelvaTixUtils.Validate(InstalledAddons, this, true))
					{
						CConnection connection = Core.Database.GetInstance().DatabaseObject.Connection;
						if (PelvaTixUtils.CommitExtensionModule(this, ref connection))
						{
							return SetAddonActivationState(true, false);
						}
					}
				}
				else 
				{
					Application.ShowMessage(Core.Resources.GetInstance().GetText(763, "Common"), Application.AppObject.Title, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1);
					return false;
				}
			}

			return false;
		}

		#endregion


		#region Properties

		private static PelvaTix.CUtils PelvaTixUtils
		{
			get
			{
				if (_addonUtils == null)
				{
					_addonUtils = new PelvaTix.CUtilsClass();
				}

				return _addonUtils;
			}
		}

		#region IAddon Members

		bool _IAddon.IsActive
		{
			get
			{
				return _isActive;
			}
			set
			{
				_isActive = value;
			}
		}

		AddonKind _IAddon.Kind
		{
			get
			{
				return _kind;
			}
			set
			{
				_kind = value;
			}
		}

		IAddonLicensing _IAddon.Licensing
		{
			get
			{
				return _addonLicensing;
			}
		}

		IAddonLoader _IAddon.Loader
		{
			get
			{
				return _addonLoader;
			}
		}

		int _IAddon.Priority
		{
			get
			{
				return _priority;
			}
			set
			{
				_priority = value;
			}
		}

		bool _IAddon.UpdateToCurrentVersion()
		{
			return true;
		}

		bool _IAddon.UpdateDatabase()
		{
			return true;
		}

		#endregion


		#region IXMLSerializable Members

		/// <summary>
		/// Reads only the first child named Details, matching the name case-insensitively; inside
		/// it, children are dispatched by exact name and unknown ones are ignored.
		/// TrimHiddenFeatures runs after every Details child has been read.
		/// </summary>
		void _IXMLSerializable.XMLDeserialize(ref IXMLDOMElement Element)
		{
			_documentXML = Element.ownerDocument.xml;

			foreach (IXMLDOMElement node in Element.childNodes)
			{
				if (string.Compare(node.nodeName, "Details", true) == 0)
				{
					foreach (IXMLDOMElement childNode in node.childNodes)
					{
						IXMLDOMElement element = childNode;

						switch (childNode.nodeName)
						{
							case "Identification":
								((IXMLSerializable)_addonId).XMLDeserialize(ref element);
								break;

							case "Developer":
								((IXMLSerializable)_addonDeveloper).XMLDeserialize(ref element);
								break;

							case "Licensing":
								((IXMLSerializable)_addonLicensing).XMLDeserialize(ref element);
								break;

							case "Features":
								((IXMLSerializable)_features).XMLDeserialize(ref element);
								break;
						}
					}

					_features.TrimHiddenFeatures();

					break;
				}
			}
		}

		/// <summary>
		/// Writes the same child names that XMLDeserialize dispatches on, in the order
		/// Identification, Developer, Licensing, Features.
		/// </summary>
		IXMLDOMElement _IXMLSerializable.XMLSerialize(ref IXMLDOMElement Element)
		{
			Element.setAttribute("Kind", _kind);
			Element.setAttribute("ProgId", "Tordezo.Extensibility.Features.Addon.11");

			IXMLDOMElement details = Element.ownerDocument.createElement("Details");
			IXMLSerializable serializable;
			IXMLDOMElement element;

			serializable = (IXMLSerializable)_addonId;
			element = Element.ownerDocument.createElement("Identification");
			details.appendChild(serializable.XMLSerialize(ref element));

			serializable = (IXMLSerializable)_addonDeveloper;
			element = Element.ownerDocument.createElement("Developer");
			details.appendChild(serializable.XMLSerialize(ref element));

			serializable = (IXMLSerializable)_addonLicensing;
			element = Element.ownerDocument.createElement("Licensing");
			details.appendChild(serializable.XMLSerialize(ref element));

			serializable = _features;
			element = Element.ownerDocument.createElement("Features");
			details.appendChild(serializable.XMLSerialize(ref element));

			Element.appendChild(details);

			return Element;
		}

		#endregion


		#region IProperties Members

		object _IProperties.GetProperty(string Name)
		{
			return null;
		}

		bool _IProperties.SetProperty(string Name, object Value)
		{
			return false;
		}

		#endregion


		// User32's GetFocus is not on Mono: the window that has the focus is the active form's
		// focused control, else the active form; none when no form of the process is active.
		static IntPtr GetFocus()
		{
			Form form = Form.ActiveForm;
			return form == null ? IntPtr.Zero : (form.ActiveControl ?? form).Handle;
		}

		/// <summary>
		/// Returns the live collection; callers treat index 0 as the add-on's own feature.
		/// </summary>
		public Features Features
		{
			get
			{
				return _features;
			}
		}

		#endregion


		#region Private and protected


		#region PelvaTixLib implementation methods
		
		/// <summary>
		/// For each feature, this reparses the stored package and removes every child of the
		/// Features node except that feature's element. It then re-signs the package, loads it into
		/// a new Addon, overwrites that add-on's identification from the feature and installs it.
		/// Each split package holds one feature, so the nested Install takes the single-feature
		/// path. The first failed install returns false.
		/// </summary>
		private bool InstallFeatureAddons(IAddons InstalledAddons, IProgress Progress)
		{
			IAddon addon;
			IXMLDOMDocument2 xmlDocument;
			IXMLDOMNode splitNode = null;
		
			foreach (Feature feature in _features)
			{
				addon = new Addon();
				xmlDocument = Application.Utils.CreateXMLDocument();
		
				if (xmlDocument.loadXML(_documentXML))
				{
					xmlDocument.setProperty("SelectionLanguage", "XPath");
		
					IXMLDOMNode addonNode = xmlDocument.selectSingleNode("//Features");
					if (addonNode != null)
						splitNode = addonNode.selectSingleNode("//Features/Feature[@id='" + feature.ID + "']");
		
					if (addonNode == null || splitNode == null)
						throw new Exception("Failed to locate feature content");
		
					// Removes children from the last index down so that removals do not shift the
					// indexes still to be visited. For children [A,B,C] with B kept, it removes C
					// at index 2 and then A at index 0.
					for (int i = addonNode.childNodes.length - 1; i >= 0; i--)
						if (addonNode.childNodes[i] != splitNode)
							addonNode.removeChild(addonNode.childNodes[i]);
		
					if (SignAddon(xmlDocument))
					{
						if (addon.Loader.LoadFromDocument(xmlDocument))
						{
							addon.Identification.ID = feature.ID;
							addon.Identification.Name = feature.Name;
							addon.Identification.Summary = feature.Summary;
							addon.Identification.Details = feature.Details;
							addon.Identification.Version = feature.Version;
							addon.Identification.Category = feature.Category;
		
							if (!addon.Install(InstalledAddons, Progress))
								return false;
						}
					}
				}
			}
		
			return true;
		}
		
		/// <summary>
		/// Changes the first feature's state first; only if that succeeds does it store the state
		/// and this add-on's priority on the add-on's own row.
		/// </summary>
		public bool SetAddonActivationState(bool active, bool checkDependencies)
		{
			if (SetFeatureEnabledState(_features[0], active, checkDependencies))
			{
				_isActive = active;
		
				using (IDbCommand command = Application.Database.GetNewCommandObject("UPDATE DynaExtensionModules SET IsActive = @1, Priority = @2 WHERE ID = @3", null, Convert.ToByte(active), _priority, _addonId.ID))
				{
					int records = 0;
					Application.Database.ExecuteNonQuery(command, ref records);
				}
		
				return true;
			}
			else return false;
		}
		
		/// <summary>
		/// Hashes the XML of the document element's first child, reads the hash bytes as a UTF-16
		/// string, encrypts that string and stores the result in the Value attribute of the
		/// document element's last child. It always returns true.
		/// </summary>
		private static bool SignAddon(IXMLDOMDocument2 xmlDocument)
		{
			CHash hash = new CHashClass();
			CEncrypt encrypt = new CEncryptClass();
		
			xmlDocument.documentElement.lastChild.attributes.getNamedItem("Value").nodeValue = encrypt.EncryptData(Encoding.Unicode.GetString(hash.HashText(xmlDocument.documentElement.firstChild.xml)), "{00000000-0000-0000-0000-000000000000}", false, true);
			
			return true;
		}
		
		/// <summary>
		/// When uninstallDependencies is set, features that depend on this one through any chain
		/// are shown. On OK, each is disabled and its row deleted, returning false as soon as a
		/// delete affects anything other than exactly one row. Cancel returns false before any
		/// change. The add-on's own feature is then disabled without a prompt, and success means
		/// exactly one row was deleted. The argument must be an Addon because of the casts.
		/// </summary>
		public static bool UninstallAddon(IAddon addon, bool uninstallDependencies)
		{
			int records = 0, errorID = 0;
		
			if (uninstallDependencies)
			{
				Features dependentFeatures = GetFeaturesDependentOnFeature(((Addon)addon).Features[0]);
				if (dependentFeatures.Count > 0)
				{
					using (ViewFeatures dialog = new ViewFeatures())
					{
						dialog.Init(dependentFeatures, ViewFeatures.ViewMode.Uninstall);
		
						if (dialog.ShowDialog(new WindowWrapper(GetFocus())) == DialogResult.OK)
						{
							foreach (Feature feature in dependentFeatures)
							{
								SetFeatureEnabledState(feature, false, false);
								Application.AppObject.Database.Connection.Execute("DELETE FROM DynaExtensionModules WHERE ID = '" + EscapeSqlLiteral(feature.ID) + "'", ref records, ref errorID, 0, null, false);
								if (records != 1) return false;
							}
						}
						else return false;
					}
				}
			}
		
			if (SetFeatureEnabledState(((Addon)addon).Features[0], false, false))
			{
				Application.AppObject.Database.Connection.Execute("DELETE FROM DynaExtensionModules WHERE ID = '" + EscapeSqlLiteral(addon.Identification.ID) + "'", ref records, ref errorID, 0, null, false);
				return records == 1;
			}
			else return false;
		}

		/// <summary>
		/// Doubles single quotes so the value fits inside the quoted literal, for example a'b
		/// becomes a''b; null is returned unchanged.
		/// </summary>
		private static string EscapeSqlLiteral(string value)
		{
			return value == null ? null : value.Replace("'", "''");
		}
		
		/// <summary>
		/// A missing parameter defaults to "0", which means disabled; any non-zero integer means
		/// enabled.
		/// </summary>
		private static bool GetFeatureEnabledState(Feature feature)
		{
			return Convert.ToInt32(Application.Database.GetParam("Feature_" + feature.ID, "0", "DynaPhoenixParams")) != 0;
		}
		/// <summary>
		/// Enabling looks up installed features this one depends on, and disabling looks up
		/// features that depend on it. If any are found, OK in the dialog sets each of them the
		/// same way without further checks, then sets this feature; Cancel returns false with
		/// nothing changed. Otherwise it writes IsActive and Feature_&lt;id&gt; as 1 or 0 and
		/// returns the result of the parameter write.
		/// </summary>
		private static bool SetFeatureEnabledState(Feature feature, bool value, bool checkDependencies)
		{
			int records = 0;
		
			if (checkDependencies)
			{
				Features features;
				if (value) features = Addon.GetFeatureDependenciesFeatures(feature);
				else features = Addon.GetFeaturesDependentOnFeature(feature);
		
				if (features.Count > 0)
				{
					using (ViewFeatures dialog = new ViewFeatures())
					{
						if (value) dialog.Init(features, ViewFeatures.ViewMode.Activate);
						else dialog.Init(features, ViewFeatures.ViewMode.Deactivate);
		
						if (dialog.ShowDialog(new WindowWrapper(GetFocus())) == DialogResult.OK)
						{
							foreach (Feature depFeature in features)
								SetFeatureEnabledState(depFeature, value, false);
		
							return SetFeatureEnabledState(feature, value, false);
						}
						else return false;
					}
				}
				else
				{
					using (IDbCommand command = Application.Database.GetNewCommandObject("UPDATE DynaExtensionModules SET IsActive=@1 WHERE ID=@2", null, Convert.ToByte(value), feature.ID))
						Application.Database.ExecuteNonQuery(command, ref records);
		
					return Application.Database.SetParam("Feature_" + feature.ID, Convert.ToString(Convert.ToByte(value)), "DynaPhoenixParams");
				}
			}
			else
			{
				using (IDbCommand command = Application.Database.GetNewCommandObject("UPDATE DynaExtensionModules SET IsActive=@1 WHERE ID=@2", null, Convert.ToByte(value), feature.ID))
					Application.Database.ExecuteNonQuery(command, ref records);
		
				return Application.Database.SetParam("Feature_" + feature.ID, Convert.ToString(Convert.ToByte(value)), "DynaPhoenixParams");
			}
		}
		
		/// <summary>
		/// Loads every feature-kind row into a new Addon, reusing one XML document for all rows.
		/// Rows whose Contents do not parse are skipped; a parsed document that fails to load
		/// throws.
		/// </summary>
		private static List<IAddon> GetInstalledFeatureAddons()
		{
			IXMLDOMDocument2 xmlDocument = Application.Utils.CreateXMLDocument();
			IAddon addon;
			List<IAddon> addons = new List<IAddon>();
		
			using (IDbCommand command = Application.Database.GetNewCommandObject("SELECT ID, Contents, Kind FROM DynaExtensionModules WHERE Kind=@1", null, AddonKind.akFeatureAddon))
			using (IDataReader reader = command.ExecuteReader())
			{
				while (reader.Read())
				{
					if (xmlDocument.loadXML(reader["Contents"].ToString()))
					{
						addon = new Addon();
						if (addon.Loader.LoadFromDocument(xmlDocument))
							addons.Add(addon);
						else throw new Exception("Failed to load feature addon");
					}
				}
			}
		
			return addons;
		}
		
		/// <summary>
		/// Takes the first feature of each installed add-on. Dependency.Feature resolves only after
		/// a Features collection has been assigned to the dependency, and the dependency walks rely
		/// on that lookup.
		/// </summary>
		private static Features GetInstalledFeatures()
		{
			List<IAddon> addons = GetInstalledFeatureAddons();
			Features features = new Features();
		
			foreach (Addon addon in addons)
				features.Add(addon.Features[0]);
		
			features.SetDependenciesFeatures();
		
			return features;
		}
		
		/// <summary>
		/// Returns true when checkFeature depends on baseFeature, either directly by a
		/// case-sensitive ID match or through resolved dependencies. Example: if C depends on B and
		/// B on A, checking (A, C) fails to match B, recurses into B and matches A. A dependency
		/// that does not resolve ends its branch.
		/// </summary>
		public static bool FeatureDependenciesContainFeature(Feature baseFeature, Feature checkFeature)
		{
			if (baseFeature != null && checkFeature != null)
			{
				if (checkFeature.Dependencies.Count > 0)
				{
					foreach (Dependency depFeature in checkFeature.Dependencies)
					{
						if (string.Equals(baseFeature.ID, depFeature.ID)) return true;
						if (FeatureDependenciesContainFeature(baseFeature, depFeature.Feature)) return true;
					}
				}
				else return false;
			}
		
			return false;
		}
		
		/// <summary>
		/// Collects installed features whose dependency chain reaches the given feature.
		/// </summary>
		private static Features GetFeaturesDependentOnFeature(Feature feature)
		{
			Features features = new Features();
			Features installedFeatures = GetInstalledFeatures();
		
			foreach (Feature installedFeature in installedFeatures)
				if (FeatureDependenciesContainFeature(feature, installedFeature))
					features.Add(installedFeature);
		
			features.SetDependenciesFeatures();
		
			return features;
		}
		
		/// <summary>
		/// Works in the reverse direction: collects installed features that the given feature's
		/// chain reaches, that is, the features it needs.
		/// </summary>
		private static Features GetFeatureDependenciesFeatures(Feature feature)
		{
			Features features = new Features();
			Features installedFeatures = GetInstalledFeatures();
		
			foreach (Feature installedFeature in installedFeatures)
				if (FeatureDependenciesContainFeature(installedFeature, feature))
					features.Add(installedFeature);
		
			features.SetDependenciesFeatures();
		
			return features;
		}

		#endregion

		#endregion
	}
}
