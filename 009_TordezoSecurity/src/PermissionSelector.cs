using System;
using System.Windows.Forms;

namespace Tordezo.Security
{
	/// <summary>
	/// The value cell of one permission in the Security Center's list: a drop-down of Allow and
	/// Deny, with Inherited first when the entity is a user. The inherited entry names the value
	/// the roles give. ValueChanged is raised only for the user's own choices.
	/// </summary>
	public class PermissionSelector : UserControl
	{
		public delegate void ValueChangedHandler(object sender, PermissionSelection previousSelection, PermissionSelection currentSelection);

		public event ValueChangedHandler ValueChanged;

		private string _permissionGUID;
		private bool _displayInherited;
		private bool _inheritedValue;
		private string _inheritedTooltip = string.Empty;
		private PermissionSelection _selection = PermissionSelection.Inherited;
		private ComboBox ValueComboBox;
		private ToolTip InheritedToolTip;

		public PermissionSelector(string permissionGUID, bool displayInherited)
		{
			_permissionGUID = permissionGUID;
			_displayInherited = displayInherited;
			ValueComboBox = new ComboBox();
			ValueComboBox.DropDownStyle = ComboBoxStyle.DropDownList;
			ValueComboBox.Dock = DockStyle.Fill;
			ValueComboBox.SelectedIndexChanged += ValueComboBox_SelectedIndexChanged;
			InheritedToolTip = new ToolTip();
			Controls.Add(ValueComboBox);
			Height = ValueComboBox.Height;
			FillItems();
		}

		public string PermissionGUID
		{
			get { return _permissionGUID; }
		}

		public bool DisplayInherited
		{
			get { return _displayInherited; }
			set { _displayInherited = value; FillItems(); }
		}

		public bool InheritedValue
		{
			get { return _inheritedValue; }
			set { _inheritedValue = value; FillItems(); }
		}

		public string InheritedTooltip
		{
			get { return _inheritedTooltip; }
			set
			{
				_inheritedTooltip = value ?? string.Empty;
				InheritedToolTip.SetToolTip(ValueComboBox, _inheritedTooltip);
			}
		}

		public PermissionSelection Selection
		{
			get { return _selection; }
			set { _selection = value; FillItems(); }
		}

		/// <summary>
		/// Rebuilds the entries and selects the current value; a role (no inherited entry) shows
		/// Inherited as Allow.
		/// </summary>
		private void FillItems()
		{
			ValueComboBox.Items.Clear();
			if (_displayInherited)
				ValueComboBox.Items.Add(Lang.GetText(Lang.InheritedFromRoles) + " (" + (_inheritedValue ? Lang.GetText(Lang.Allow, Lang.FoundationProject) : Lang.GetText(Lang.Deny, Lang.FoundationProject)) + ")");
			ValueComboBox.Items.Add(Lang.GetText(Lang.Allow, Lang.FoundationProject));
			ValueComboBox.Items.Add(Lang.GetText(Lang.Deny, Lang.FoundationProject));
			ValueComboBox.SelectedIndex = IndexOf(_selection);
		}

		private int IndexOf(PermissionSelection selection)
		{
			int offset = _displayInherited ? 1 : 0;
			switch (selection)
			{
				case PermissionSelection.Allow:
					return offset;
				case PermissionSelection.Deny:
					return offset + 1;
				default:
					return 0;
			}
		}

		private PermissionSelection SelectionAt(int index)
		{
			if (_displayInherited)
				index--;
			if (index < 0)
				return PermissionSelection.Inherited;
			return index == 0 ? PermissionSelection.Allow : PermissionSelection.Deny;
		}

		/// <summary>
		/// A choice by mouse or keyboard; the index that FillItems sets for the current value, and
		/// the empty list while it fills, are not a choice.
		/// </summary>
		private void ValueComboBox_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (ValueComboBox.SelectedIndex < 0 || ValueComboBox.SelectedIndex == IndexOf(_selection))
				return;
			PermissionSelection previous = _selection;
			_selection = SelectionAt(ValueComboBox.SelectedIndex);
			if (previous != _selection && ValueChanged != null)
				ValueChanged(this, previous, _selection);
		}
	}
}
