/*
 * Defines a package's feature model and its XML form. A Feature carries descriptive attributes, an
 * editions bit mask and a list of Dependency entries, each read from id and name attributes. A
 * Dependency resolves to a Feature only after a Features collection has been assigned to it,
 * matching IDs case-insensitively; MissingDependencies collects the entries that do not resolve.
 * Edition visibility compares the feature's mask with a CurrentFeatureEdition parameter that is
 * cached after the first read.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using LormeVio;
using MSXML2;
using Tordezo.Extensibility.Features.Properties;
using Tordezo.Foundation;
using Tordezo.Core;
using System.Windows.Forms;
using Application = Tordezo.Foundation.Application;

namespace Tordezo.Extensibility.Features
{
	[ComVisible(false)]
	public class Dependencies : List<Dependency>, IXMLSerializable
	{
		#region IXMLSerializable Members

		/// <summary>
		/// Clears first so deserializing replaces earlier contents; only Dependency children are
		/// read.
		/// </summary>
		void _IXMLSerializable.XMLDeserialize(ref IXMLDOMElement Element)
		{
			Clear();

			foreach (IXMLDOMElement childNode in Element.childNodes)
			{
				IXMLDOMElement element = childNode;

				switch (childNode.nodeName)
				{
					case "Dependency":
						IXMLSerializable serializable = new Dependency();
						serializable.XMLDeserialize(ref element);
						base.Add((Dependency)serializable);
						break;
				}
			}
		}

		IXMLDOMElement _IXMLSerializable.XMLSerialize(ref IXMLDOMElement Element)
		{
			foreach (IXMLSerializable serializable in this)
			{
				IXMLDOMElement element = Element.ownerDocument.createElement("Dependency");
				Element.appendChild(serializable.XMLSerialize(ref element));
			}

			return Element;
		}

		#endregion
	}

	[ComVisible(false)]
	public class Dependency : IXMLSerializable
	{
		#region Methods

		/// <summary>
		/// Only the id and name attributes are read; an absent attribute leaves its field
		/// unchanged.
		/// </summary>
		void _IXMLSerializable.XMLDeserialize(ref IXMLDOMElement Element)
		{
			foreach (IXMLDOMAttribute attribute in Element.attributes)
			{
				switch (attribute.nodeName)
				{
					case "id":
						_id = Convert.ToString(attribute.nodeValue);
						break;
					case "name":
						_name = Convert.ToString(attribute.nodeValue);
						break;
				}
			}
		}

		IXMLDOMElement _IXMLSerializable.XMLSerialize(ref IXMLDOMElement Element)
		{
			Element.setAttribute("id", _id);
			Element.setAttribute("name", _name);

			return Element;
		}
		#endregion

		#region Properties

		public string ID
		{
			get
			{
				return _id;
			}
			set
			{
				_id = value;
			}
		}

		public string Name
		{
			get
			{
				return _name;
			}
			set
			{
				_name = value;
			}
		}

		/// <summary>
		/// Write-only; supplies the collection that Feature searches.
		/// </summary>
		public Features Features
		{
			set
			{
				_features = value;
			}
		}

		/// <summary>
		/// The first case-insensitive ID match wins; null means no collection was assigned or
		/// nothing matched.
		/// </summary>
		public Feature Feature
		{
			get
			{
				if (_features == null) return null;

				foreach (Feature feature in _features)
					if (String.Compare(feature.ID, _id, true) == 0)
						return feature;

				return null;
			}
		}
		#endregion

		private string _id;
		private string _name;
		private Features _features;
	}



	[ComVisible(false)]
	public class Feature : IXMLSerializable
	{
		#region Methods

		/// <summary>
		/// Attribute names are matched case-sensitively; editions and helpcontextid throw on text
		/// that is not an integer.
		/// </summary>
		void _IXMLSerializable.XMLDeserialize(ref IXMLDOMElement Element)
		{
			foreach (IXMLDOMAttribute attribute in Element.attributes)
			{
				switch (attribute.nodeName)
				{
					case "id":
						_id = Convert.ToString(attribute.nodeValue);
						break;
					case "name":
						_name = Convert.ToString(attribute.nodeValue);
						break;
					case "summary":
						_summary = Convert.ToString(attribute.nodeValue);
						break;
					case "details":
						_details = Convert.ToString(attribute.nodeValue);
						break;
					case "version":
						_version = Convert.ToString(attribute.nodeValue);
						break;
					case "category":
						_category = Convert.ToString(attribute.nodeValue);
						break;
					case "editions":
						_editions = Convert.ToInt32(attribute.nodeValue);
						break;
					case "helpcontextid":
						_helpContextID = Convert.ToInt32(attribute.nodeValue);
						break;
				}
			}

			foreach (IXMLDOMElement childNode in Element.childNodes)
			{
				IXMLDOMElement element = childNode;

				switch (childNode.nodeName)
				{
					case "Dependencies":
						((IXMLSerializable)_dependencies).XMLDeserialize(ref element);
						break;
				}
			}
		}

		/// <summary>
		/// Writes all eight attributes and a Dependencies child even when the list is empty.
		/// </summary>
		IXMLDOMElement _IXMLSerializable.XMLSerialize(ref IXMLDOMElement Element)
		{
			IXMLSerializable serializable = _dependencies;


			Element.setAttribute("id", _id);
			Element.setAttribute("editions", _editions);
			Element.setAttribute("helpcontextid", _helpContextID);
			Element.setAttribute("version", _version);
			Element.setAttribute("name", _name);
			Element.setAttribute("category", _category);
			Element.setAttribute("summary", _summary);
			Element.setAttribute("details", _details);


			IXMLDOMElement childElement = Element.ownerDocument.createElement("Dependencies");
			Element.appendChild(serializable.XMLSerialize(ref childElement));

			return Element;
		}

		#endregion


		#region Properties

		public string ID
		{
			get
			{
				return _id;
			}
			set
			{
				_id = value;
			}
		}

		public string Name
		{
			get
			{
				return _name;
			}
			set
			{
				_name = value;
			}
		}

		public string Summary
		{
			get
			{
				return _summary;
			}
			set
			{
				_summary = value;
			}
		}

		public string Details
		{
			get
			{
				return _details;
			}
			set
			{
				_details = value;
			}
		}

		public string Version
		{
			get
			{
				return _version;
			}
			set
			{
				_version = value;
			}
		}

		public string Category
		{
			get
			{
				return _category;
			}
			set
			{
				_category = value;
			}
		}

		public int Editions
		{
			get
			{
				return _editions;
			}
			set
			{
				_editions = value;
			}
		}

		public int HelpContextID
		{
			get
			{
				return _helpContextID;
			}
			set
			{
				_helpContextID = value;
			}
		}

		/// <summary>
		/// With no database connection, every feature is visible. Otherwise a feature is hidden
		/// when its editions mask contains every bit of the current mask. Example: current 0b0100
		/// with editions 0b0110 gives 0b0100, so the feature is hidden; editions 0b0011 gives 0, so
		/// it is visible. A current mask of 0 hides every feature.
		/// </summary>
		public bool IsVisibleInCurrentEdition
		{
			get
			{
				if (Application.Database.Connection == null)
					return true;

				return (_editions & GetCurrentFeatureEditionBinaryMask()) != GetCurrentFeatureEditionBinaryMask();
			}
		}

		/// <summary>
		/// The value -1 means the parameter has not been read yet; Int32.Parse throws if the
		/// parameter is not an integer.
		/// </summary>
		private static int _currentFeatureEditionMask = -1;
		private static int GetCurrentFeatureEditionBinaryMask()
		{
			if (_currentFeatureEditionMask == -1)
				_currentFeatureEditionMask = Int32.Parse(Application.Database.GetParam("CurrentFeatureEdition", "0", "DynaPhoenixParams"));

			return _currentFeatureEditionMask;
		}

		public Dependencies Dependencies
		{
			get
			{
				return _dependencies;
			}
		}

		/// <summary>
		/// Rebuilt on every read; when no Features collection was assigned, every dependency is
		/// counted as missing.
		/// </summary>
		public Dependencies MissingDependencies
		{
			get
			{
				Dependencies missingDependencies = new Dependencies();

				foreach (Dependency dependency in this.Dependencies)
					if (dependency.Feature == null)
						missingDependencies.Add(dependency);

				return missingDependencies;
			}
		}

		#endregion

		/// <summary>
		/// The dependencies list is created here and never replaced, so serialization can use it
		/// without a null check.
		/// </summary>
		public Feature()
		{
			_dependencies = new Dependencies();
		}

		private Dependencies _dependencies;
		private string _id;
		private string _name;
		private string _summary;
		private string _details;
		private string _version;
		private string _category;
		private int _editions;
		private int _helpContextID;
	}
}
