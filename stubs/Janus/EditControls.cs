// Plain stand-in for Janus Windows Forms' edit controls (Janus.Windows.EditControls), which no registry serves.
// Each is the standard Windows Forms control of the same kind, with the Janus names the Tordezo callers use.
using System;
using System.Windows.Forms;
using Janus.Windows.UI;

namespace Janus.Windows.EditControls
{
    /// <summary>
    /// Maps each Janus edit control onto the standard Windows Forms control of the same kind.
    /// UIComboBox wraps its own item list in UIComboBoxItem objects. Reading SelectedValue gives
    /// the selected item's Value. Setting it selects the first item whose Value matches by Equals
    /// or by string form, or else clears the selection.
    /// </summary>
    public enum FrameStyle { Default, None, Top }
    public enum BackgroundStyle { Default, Panel, ButtonFace }
    public enum ComboStyle { Combo, DropDownList }

    public class UIButton : Button
    {
        readonly ToolTip _tip = new ToolTip();
        string _toolTipText;
        public VisualStyle VisualStyle { get; set; }
        public string ToolTipText { get => _toolTipText; set { _toolTipText = value; _tip.SetToolTip(this, value); } }
    }

    public class UICheckBox : CheckBox { public VisualStyle VisualStyle { get; set; } }
    public class UIRadioButton : RadioButton { public VisualStyle VisualStyle { get; set; } }

    public class UIGroupBox : GroupBox, System.ComponentModel.ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        public VisualStyle VisualStyle { get; set; }
        public FrameStyle FrameStyle { get; set; }
        public BackgroundStyle BackgroundStyle { get; set; }
    }

    /// <summary>An item of a UIComboBox: a text shown and a value kept.</summary>
    public class UIComboBoxItem
    {
        public UIComboBoxItem() { }
        public UIComboBoxItem(string text, object value) { Text = text; Value = value; }
        public string Text { get; set; }
        public object Value { get; set; }
        public System.Drawing.Image Image { get; set; }
        public override string ToString() => Text;
    }

    /// <summary>The items of a UIComboBox, over the combo box's own list.</summary>
    public class UIComboBoxItemCollection : System.Collections.IEnumerable
    {
        readonly ComboBox.ObjectCollection _items;
        internal UIComboBoxItemCollection(ComboBox.ObjectCollection items) { _items = items; }
        public int Count => _items.Count;
        public UIComboBoxItem this[int index] => (UIComboBoxItem)_items[index];
        public UIComboBoxItem Add(UIComboBoxItem item) { _items.Add(item); return item; }
        public UIComboBoxItem Add(object value) => Add(new UIComboBoxItem(Convert.ToString(value), value));
        public UIComboBoxItem Add(string text, object value) => Add(new UIComboBoxItem(text, value));
        public void AddRange(UIComboBoxItem[] items) { foreach (var i in items) _items.Add(i); }
        public void Remove(UIComboBoxItem item) => _items.Remove(item);
        public void Clear() => _items.Clear();
        public System.Collections.IEnumerator GetEnumerator() => _items.GetEnumerator();
    }

    public class UIComboBox : ComboBox
    {
        ComboStyle _style;
        public UIComboBox() { Items = new UIComboBoxItemCollection(base.Items); SelectedIndexChanged += (s, e) => SelectedItemChanged?.Invoke(this, EventArgs.Empty); }
        public new UIComboBoxItemCollection Items { get; }
        public VisualStyle VisualStyle { get; set; }
        public ComboStyle ComboStyle
        {
            get => _style;
            set { _style = value; DropDownStyle = value == ComboStyle.DropDownList ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown; }
        }
        public new UIComboBoxItem SelectedItem { get => base.SelectedItem as UIComboBoxItem; set => base.SelectedItem = value; }
        /// <summary>The value of the selected item; setting it selects the first item with that value.</summary>
        public new object SelectedValue
        {
            get => SelectedItem?.Value;
            set
            {
                for (int i = 0; i < Items.Count; i++)
                    if (Items[i] is UIComboBoxItem item && (Equals(item.Value, value) || Convert.ToString(item.Value) == Convert.ToString(value))) { SelectedIndex = i; return; }
                SelectedIndex = -1;
            }
        }
        public event EventHandler SelectedItemChanged;
    }
}
