using System.Windows.Forms;
using System.Xml;

namespace Tordezo.Resources.Manager
{
	/// <summary>
	/// Associate a XcmlNode with a TreeNode and a DataGridViewRow
	/// </summary>
	class NodeAssociation
	{
		/// <summary>
		/// Get the XmlNode
		/// </summary>
		public XmlNode XmlNode
		{
			get { return _xmlNode; }
		}
		/// <summary>
		/// Get the TreeNode
		/// </summary>
		public TreeNode TreeNode
		{
			get { return _treeNode; }
		}
		/// <summary>
		/// Get the DataGridViewRow
		/// </summary>
		public DataGridViewRow row
		{
			get { return _row; }
		}
		#region Private members
		/// <summary>
		/// Set only by the constructor and never changed, since the properties have no setters;
		/// nulls are not checked, so any of the three may be null.
		/// </summary>
		private	XmlNode			_xmlNode;
		private TreeNode		_treeNode;
		private DataGridViewRow _row;
		#endregion
		#region Constructor
		/// <summary>
		/// Contructor
		/// </summary>
		/// <param name="xmlNode"></param>
		/// <param name="treeNode"></param>
		/// <param name="row"></param>
		public NodeAssociation(XmlNode xmlNode,TreeNode treeNode,DataGridViewRow row)
		{
			this._xmlNode = xmlNode;
			this._treeNode = treeNode;
			this._row = row;
		}
		#endregion

	}
}
