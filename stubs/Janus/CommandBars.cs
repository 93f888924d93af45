// Plain stand-in for Janus Windows Forms' command bars (Janus.Windows.UI.CommandBars), which no registry serves.
// Written from the Tordezo callers only: a command manager holds the commands by key, a command bar is a
// ToolStrip (or a menu strip) showing them, a context menu is a ContextMenuStrip; clicks and control value
// changes raise CommandClick / Click / ControlValueChanged as the callers handle them.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Janus.Windows.EditControls;

namespace Janus.Windows.UI
{
    /// <summary>
    /// Commands are kept in collections that raise Changed on each add, range add or clear. Changed
    /// makes the owning manager or bar rebuild its ToolStrip items, unless it is between BeginInit
    /// and EndInit. CommandItems.Fill releases the old items and makes one item per command. It
    /// links an instance to the manager's command of the same key as its Master, so that unset
    /// text, image, state, type and control are read through it. It also registers the item with
    /// both commands, so the display setters re-apply it. A click on a plain item raises, in order,
    /// the command's Click (then its Master's), the bar's or menu's CommandClick, and the
    /// manager's. Combo and edit box values report through ControlValueChanged and an internal
    /// event that the bar relays to its own and the manager's CommandControlValueChanged.
    /// UIContextMenu.Show fills a ContextMenuStrip and pumps messages until it closes. It then
    /// empties the strip, which unregisters its items from the commands.
    /// </summary>
    public enum InheritableBoolean { Default, True, False }
    public enum VisualStyle { Standard, Office2003, Office2007, OfficeXP }
}

namespace Janus.Windows.UI.CommandBars
{
    public enum CommandType { Command, Button, Separator, Label, ComboBox, EditBoxCommand, ControlContainerCommand, Combo = ComboBox }
    public enum CommandBarType { ToolBar, Menu }
    public enum CommandStyle { Default, Text, Image, ImageOnly, ImageAndText }
    public enum View { Default, DropDown }

    public delegate void CommandEventHandler(object sender, CommandEventArgs e);

    public class CommandEventArgs : EventArgs
    {
        public CommandEventArgs(UICommand command) { Command = command; }
        public UICommand Command { get; }
    }

    /// <summary>Commands in order, reached by index or key.</summary>
    public class UICommandCollection : IEnumerable
    {
        readonly List<UICommand> _list = new List<UICommand>();
        internal event EventHandler Changed;
        void OnChanged() => Changed?.Invoke(this, EventArgs.Empty);

        public int Count => _list.Count;
        public UICommand this[int index] => _list[index];
        public UICommand this[string key] => _list.Find(c => c.Key == key);
        public UICommand Add(UICommand command) { _list.Add(command); OnChanged(); return command; }
        public void AddRange(UICommand[] commands) { _list.AddRange(commands); OnChanged(); }
        public UICommand AddSeparator() => Add(new UICommand("Separator", "", CommandType.Separator));
        public void Clear() { _list.Clear(); OnChanged(); }
        public IEnumerator GetEnumerator() => _list.GetEnumerator();
    }

    public class UICommandBarCollection : IEnumerable
    {
        readonly List<UICommandBar> _list = new List<UICommandBar>();
        public int Count => _list.Count;
        public UICommandBar this[int index] => _list[index];
        public UICommandBar this[string key] => _list.Find(c => c.Key == key);
        public void Add(UICommandBar bar) { if (!_list.Contains(bar)) _list.Add(bar); }
        public void AddRange(UICommandBar[] bars) { foreach (var b in bars) Add(b); }
        public IEnumerator GetEnumerator() => _list.GetEnumerator();
    }

    public class UIContextMenuCollection : IEnumerable
    {
        readonly List<UIContextMenu> _list = new List<UIContextMenu>();
        public int Count => _list.Count;
        public UIContextMenu this[int index] => _list[index];
        public UIContextMenu this[string key] => _list.Find(m => m.Key == key);
        public void AddRange(UIContextMenu[] menus) => _list.AddRange(menus);
        public IEnumerator GetEnumerator() => _list.GetEnumerator();
    }

    public class UICommandCategory : Component
    {
        public UICommandCategory() { }
        public UICommandCategory(string name) { Name = name; }
        public string Name { get; set; }
        public string CategoryName { get; set; }
    }

    public class UICommandCategoryCollection : IEnumerable
    {
        readonly List<UICommandCategory> _list = new List<UICommandCategory>();
        public void AddRange(UICommandCategory[] categories) => _list.AddRange(categories);
        public IEnumerator GetEnumerator() => _list.GetEnumerator();
    }

    /// <summary>
    /// A command. Commands placed on bars and menus are "instances" sharing the key of a command held by the
    /// manager; what an instance leaves unset it takes from that command.
    /// </summary>
    public class UICommand : Component
    {
        string _text, _toolTip;
        Image _image;
        int? _imageIndex;
        InheritableBoolean _enabled, _visible, _checked;
        CommandType? _type;
        CommandStyle _style;
        Control _control;
        Shortcut? _shortcut;
        object _controlValue;
        internal UICommand Master;
        internal readonly List<ToolStripItem> Items = new List<ToolStripItem>();
        UIComboBox _combo;

        public UICommand() : this("", "") { }
        public UICommand(string key) : this(key, "") { }
        public UICommand(string key, string text) { Key = key; _text = text; Commands = new UICommandCollection(); }
        public UICommand(string key, string text, int imageIndex) : this(key, text) { _imageIndex = imageIndex; }
        public UICommand(string key, string text, CommandType commandType) : this(key, text) { _type = commandType; }
        public UICommand(int key, string text, CommandType commandType) : this(key.ToString(), text, commandType) { }
        /// <summary>A new instance of the given command.</summary>
        public UICommand(UICommand command) : this(command.Key, "") { Master = command; }

        public string Key { get; set; }
        public string Name { get; set; }
        /// <summary>The manager of the bar or menu the command was last shown on.</summary>
        public UICommandManager CommandManager { get; internal set; }
        public string CategoryName { get; set; }
        public string TagString { get; set; }
        public object Tag { get; set; }
        public string Description { get; set; }
        int _width = 100;
        public int ControlWidth { get => _width; set { _width = value; if (_combo != null) _combo.Width = value; if (_control != null) _control.Width = value; } }
        public bool IsEditableControl { get; set; } = true;
        public UICommandCollection Commands { get; }

        public string Text { get => string.IsNullOrEmpty(_text) && Master != null ? Master.Text : _text; set { _text = value; Changed(); } }
        public string ToolTipText { get => _toolTip ?? Master?.ToolTipText; set { _toolTip = value; Changed(); } }
        public Image Image { get => _image ?? Master?.Image; set { _image = value; Changed(); } }
        public int ImageIndex { get => _imageIndex ?? Master?.ImageIndex ?? -1; set { _imageIndex = value; Changed(); } }
        public Shortcut Shortcut { get => _shortcut ?? Master?.Shortcut ?? Shortcut.None; set { _shortcut = value; Changed(); } }
        public InheritableBoolean Enabled { get => Inherit(_enabled, Master?.Enabled); set { _enabled = value; Changed(); } }
        public InheritableBoolean Visible { get => Inherit(_visible, Master?.Visible); set { _visible = value; Changed(); } }
        public InheritableBoolean Checked { get => Inherit(_checked, Master?.Checked); set { _checked = value; Changed(); } }
        /// <summary>Command is a plain button; Button and EditBoxCommand hold a typed value, ComboBox a chosen one.</summary>
        public CommandType CommandType { get => _type ?? Master?.CommandType ?? CommandType.Command; set { _type = value; } }
        public CommandStyle CommandStyle { get => _style; set { _style = value; Changed(); } }
        public Control Control { get => _control ?? Master?.Control ?? (CommandType == CommandType.ComboBox ? GetUIComboBox() : null); set { _control = value; } }

        /// <summary>The value of the command's combo box or edit box.</summary>
        public object ControlValue
        {
            get
            {
                if (Master != null && _type == null) return Master.ControlValue;
                if (CommandType == CommandType.ComboBox) return GetUIComboBox().SelectedItem?.Value;
                if (IsEditBox && Control is TextBox t) return t.Text;
                return _controlValue;
            }
            set
            {
                if (Master != null && _type == null) { Master.ControlValue = value; return; }
                _controlValue = value;
                if (CommandType == CommandType.ComboBox) GetUIComboBox().SelectedValue = value;
                else if (IsEditBox) EditBox().Text = Convert.ToString(value);
            }
        }

        /// <summary>The combo box shown by a ComboBox command.</summary>
        public UIComboBox GetUIComboBox()
        {
            if (Master != null && _type == null) return Master.GetUIComboBox();
            if (_combo == null)
            {
                _combo = new UIComboBox { Width = ControlWidth };
                _combo.SelectedItemChanged += (s, e) => OnControlValueChanged();
            }
            return _combo;
        }

        /// <summary>Edit box and value-button commands show their value in a text box the user can type in.</summary>
        internal bool IsEditBox => CommandType == CommandType.EditBoxCommand || CommandType == CommandType.Button;

        internal TextBox EditBox()
        {
            if (_control == null && Master?.Control == null)
            {
                var box = new TextBox { Width = ControlWidth };
                box.TextChanged += (s, e) => OnControlValueChanged();
                _control = box;
            }
            return (TextBox)Control;
        }

        public event CommandEventHandler Click;
        public event CommandEventHandler ControlValueChanged;
        internal event CommandEventHandler ValueChangedInternal;

        internal void OnClick(CommandEventArgs e) { Click?.Invoke(this, e); if (Master != null) Master.OnClick(e); }
        void OnControlValueChanged()
        {
            var e = new CommandEventArgs(this);
            ControlValueChanged?.Invoke(this, e);
            ValueChangedInternal?.Invoke(this, e);
        }

        static InheritableBoolean Inherit(InheritableBoolean own, InheritableBoolean? master) =>
            own != InheritableBoolean.Default ? own : master ?? InheritableBoolean.Default;

        internal bool IsEnabled => Enabled != InheritableBoolean.False;
        internal bool IsVisible => Visible != InheritableBoolean.False;

        void Changed()
        {
            foreach (var item in Items.ToArray()) CommandItems.Apply(item);
        }
    }

    /// <summary>Builds the ToolStrip items that show commands, and routes their clicks.</summary>
    static class CommandItems
    {
        internal static void Fill(ToolStripItemCollection items, UICommandCollection commands, UICommandManager manager, bool topLevelOfToolbar, Action<UICommand> click)
        {
            foreach (var item in new ArrayList(items)) Release((ToolStripItem)item);
            items.Clear();
            foreach (UICommand command in commands) { var item = Make(command, manager, topLevelOfToolbar, click); items.Add(item); Apply(item); }
        }

        static void Release(ToolStripItem item)
        {
            if (item.Tag is UICommand c) { c.Items.Remove(item); c.Master?.Items.Remove(item); }
            if (item is ToolStripDropDownItem d) foreach (ToolStripItem child in d.DropDownItems) Release(child);
        }

        static ToolStripItem Make(UICommand command, UICommandManager manager, bool toolbar, Action<UICommand> click)
        {
            var master = manager?.Commands[command.Key];
            if (master != null && master != command && command.Master == null) command.Master = master;
            command.CommandManager = manager;
            ToolStripItem item;
            switch (command.CommandType)
            {
                case CommandType.Separator: item = new ToolStripSeparator(); break;
                case CommandType.Label: item = new ToolStripLabel(); break;
                case CommandType.ComboBox: item = new ToolStripControlHost(command.GetUIComboBox()); break;
                case CommandType.EditBoxCommand:
                case CommandType.Button: item = new ToolStripControlHost(command.EditBox()) { AutoSize = false, Width = command.ControlWidth }; break;
                case CommandType.ControlContainerCommand: item = new ToolStripControlHost(command.Control ?? new Control()); break;
                default:
                    var children = command.Commands.Count > 0 ? command.Commands : command.Master?.Commands;
                    if (children != null && children.Count > 0)
                    {
                        var drop = toolbar ? (ToolStripDropDownItem)new ToolStripDropDownButton() : new ToolStripMenuItem();
                        Fill(drop.DropDownItems, children, manager, false, click);
                        drop.DropDownOpening += (s, e) => Fill(drop.DropDownItems, children, manager, false, click);
                        item = drop;
                    }
                    else
                    {
                        item = toolbar ? (ToolStripItem)new ToolStripButton() : new ToolStripMenuItem();
                        item.Click += (s, e) => click(command);
                    }
                    break;
            }
            item.Tag = command;
            command.Items.Add(item);
            command.Master?.Items.Add(item);
            return item;
        }

        internal static void Apply(ToolStripItem item)
        {
            var command = (UICommand)item.Tag;
            item.Enabled = command.IsEnabled;
            item.Visible = command.IsVisible;
            item.ToolTipText = command.ToolTipText;
            if (item is ToolStripControlHost host) { host.Control.Enabled = command.IsEnabled; return; }
            item.Text = command.Text;
            // A command of the default style takes its bar's; one that asks for an image alone shows its text while it has none.
            var style = command.CommandStyle == CommandStyle.Default && item.Owner is UICommandBar bar ? bar.CommandsStyle : command.CommandStyle;
            if (style != CommandStyle.Text && style != CommandStyle.Default || item is ToolStripMenuItem)
                item.Image = command.Image;
            if ((style == CommandStyle.Image || style == CommandStyle.ImageOnly) && item.Image != null) item.DisplayStyle = ToolStripItemDisplayStyle.Image;
            if (item is ToolStripMenuItem menu)
            {
                menu.Checked = command.Checked == InheritableBoolean.True;
                menu.ShortcutKeys = ShortcutKeys(command.Shortcut);
            }
            else if (item is ToolStripButton button) button.Checked = command.Checked == InheritableBoolean.True;
        }

        static Keys ShortcutKeys(Shortcut shortcut)
        {
            var keys = (Keys)shortcut;
            return shortcut != Shortcut.None && ToolStripManager.IsValidShortcut(keys) ? keys : Keys.None;
        }
    }

    /// <summary>Holds the commands, command bars and context menus of a form.</summary>
    public class UICommandManager : Component, ISupportInitialize
    {
        Control _container;
        public UICommandManager() { Commands.Changed += (s, e) => { if (!_initializing) Refresh(); }; }
        public UICommandManager(IContainer container) : this() { container?.Add(this); }

        bool _initializing;
        public UICommandCollection Commands { get; } = new UICommandCollection();
        public UICommandBarCollection CommandBars { get; } = new UICommandBarCollection();
        public UIContextMenuCollection ContextMenus { get; } = new UIContextMenuCollection();
        public UICommandCategoryCollection Categories { get; } = new UICommandCategoryCollection();
        public UIRebar TopRebar { get; set; }
        public UIRebar BottomRebar { get; set; }
        public UIRebar LeftRebar { get; set; }
        public UIRebar RightRebar { get; set; }
        public ImageList ImageList { get; set; }
        public Guid Id { get; set; }
        public int DaysForInfrequency { get; set; }
        public bool LockCommandBars { get; set; }
        public bool ShowQuickCustomizeMenu { get; set; }
        public bool AllowMerge { get; set; }
        public bool UseThemes { get; set; }
        public InheritableBoolean AllowCustomize { get; set; }
        public InheritableBoolean AllowClose { get; set; }
        public InheritableBoolean ShowCustomizeButton { get; set; }
        public InheritableBoolean ShowAddRemoveButton { get; set; }
        public VisualStyle VisualStyle { get; set; }

        /// <summary>The control the command bars are shown on; bars not placed on a rebar dock at its top.</summary>
        public Control ContainerControl
        {
            get => _container;
            set
            {
                if (_container != null)
                {
                    _container.ControlAdded -= SendBarsToBack;
                    foreach (UICommandBar bar in CommandBars) if (bar.Parent == _container) _container.Controls.Remove(bar);
                }
                _container = value;
                if (_container != null) _container.ControlAdded += SendBarsToBack;
                if (!_initializing) Place();
            }
        }

        public event CommandEventHandler CommandClick;
        public event CommandEventHandler CommandControlValueChanged;

        internal void RaiseCommandClick(CommandEventArgs e) => CommandClick?.Invoke(this, e);
        internal void RaiseControlValueChanged(CommandEventArgs e) => CommandControlValueChanged?.Invoke(this, e);

        public void BeginInit() => _initializing = true;
        public void EndInit() { _initializing = false; Refresh(); Place(); }

        void Place()
        {
            if (_container == null) return;
            foreach (UICommandBar bar in CommandBars)
                if (bar.Parent == null) { bar.Dock = DockStyle.Top; _container.Controls.Add(bar); }
            SendBarsToBack(null, null);
        }

        /// <summary>
        /// The bars placed on the container dock first, the first outermost, so that a control filling
        /// the container, also one added later, fills what they leave.
        /// </summary>
        void SendBarsToBack(object sender, ControlEventArgs e)
        {
            for (int i = CommandBars.Count - 1; i >= 0; i--)
                if (CommandBars[i].Parent == _container) CommandBars[i].SendToBack();
        }

        void Refresh()
        {
            foreach (UICommandBar bar in CommandBars) bar.Rebuild();
            if (ImageList != null)
                foreach (UICommand c in Commands)
                    if (c.Image == null && c.ImageIndex >= 0 && c.ImageIndex < ImageList.Images.Count) c.Image = ImageList.Images[c.ImageIndex];
        }
    }

    /// <summary>The strip along a side of the form that command bars sit on.</summary>
    public class UIRebar : Panel, ISupportInitialize
    {
        public UIRebar() { AutoSize = true; AutoSizeMode = AutoSizeMode.GrowAndShrink; }
        public UICommandManager CommandManager { get; set; }
        public UICommandBarCollection CommandBars { get; } = new UICommandBarCollection();
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>A menu bar or toolbar showing its commands.</summary>
    public class UICommandBar : ToolStrip, ISupportInitialize, IMessageFilter
    {
        UICommandManager _manager;
        bool _initializing;

        public UICommandBar() { Commands.Changed += (s, e) => { if (!_initializing) Rebuild(); }; GripStyle = ToolStripGripStyle.Hidden; Application.AddMessageFilter(this); }
        public UICommandBar(UICommandManager commandManager, string key) : this() { Key = key; CommandManager = commandManager; }

        public UICommandCollection Commands { get; } = new UICommandCollection();
        public string Key { get; set; }
        public int RowIndex { get; set; }
        public bool AllowDelete { get; set; }
        public InheritableBoolean AllowClose { get; set; }
        public InheritableBoolean AllowCustomize { get; set; }
        public InheritableBoolean AllowMerge { get; set; }
        public InheritableBoolean LockCommandBar { get; set; }
        public InheritableBoolean ShowAddRemoveButton { get; set; }
        public InheritableBoolean ShowCustomizeButton { get; set; }
        public InheritableBoolean Wrappable { get; set; }
        public CommandStyle CommandsStyle { get; set; }
        public View View { get; set; }
        public CommandBarType CommandBarType { get; set; }

        public UICommandManager CommandManager
        {
            get => _manager;
            set { _manager = value; _manager?.CommandBars.Add(this); }
        }

        public event CommandEventHandler CommandClick;
        public event CommandEventHandler CommandControlValueChanged;

        public void BeginInit() => _initializing = true;
        public void EndInit() { _initializing = false; Rebuild(); }

        internal void Rebuild()
        {
            CommandItems.Fill(Items, Commands, _manager, CommandBarType != CommandBarType.Menu, Clicked);
            foreach (UICommand c in Commands)
                foreach (var source in new[] { c, c.Master })
                    if (source != null) { source.ValueChangedInternal -= OnValueChanged; source.ValueChangedInternal += OnValueChanged; }
            if (Wrappable == InheritableBoolean.True) LayoutStyle = ToolStripLayoutStyle.Flow;
        }

        /// <summary>A key pressed in the bar's window that is the shortcut of a button's command clicks it, as a menu item's shortcut does.</summary>
        bool IMessageFilter.PreFilterMessage(ref Message m)
        {
            if ((m.Msg == 0x100 || m.Msg == 0x104) && Visible && FromHandle(m.HWnd)?.TopLevelControl == TopLevelControl)
                foreach (ToolStripItem item in Items)
                    if (item is ToolStripButton && item.Enabled && ((UICommand)item.Tag).Shortcut is var key && key != Shortcut.None && (Keys)key == ((Keys)(int)m.WParam | ModifierKeys)) { item.PerformClick(); return true; }
            return false;
        }

        protected override void Dispose(bool disposing) { Application.RemoveMessageFilter(this); base.Dispose(disposing); }

        void Clicked(UICommand command)
        {
            var e = new CommandEventArgs(command);
            command.OnClick(e);
            CommandClick?.Invoke(this, e);
            _manager?.RaiseCommandClick(e);
        }

        void OnValueChanged(object sender, CommandEventArgs e)
        {
            CommandControlValueChanged?.Invoke(this, e);
            _manager?.RaiseControlValueChanged(e);
        }
    }

    /// <summary>A context menu of commands. Show waits until the menu closes.</summary>
    public class UIContextMenu : Component, ISupportInitialize
    {
        public UIContextMenu() { }
        public UIContextMenu(IContainer container) { container?.Add(this); }

        public UICommandCollection Commands { get; } = new UICommandCollection();
        public UICommandManager CommandManager { get; set; }
        public string Key { get; set; }
        public VisualStyle VisualStyle { get; set; }
        /// <summary>The images the menu's commands name by ImageIndex.</summary>
        public ImageList ImageList { get; set; }

        public event CommandEventHandler CommandClick;

        protected virtual void OnCommandClick(CommandEventArgs e) => CommandClick?.Invoke(this, e);

        public void Show() => Show(null, Cursor.Position, true);
        public void Show(Point position) => Show(null, position, true);
        public void Show(Control control) => Show(control, Cursor.Position, true);
        public void Show(Control control, Point position) => Show(control, position, false);

        void Show(Control control, Point position, bool screen)
        {
            using (var strip = new ContextMenuStrip())
            {
                if (ImageList != null)
                    foreach (UICommand c in Commands)
                        if (c.Image == null && c.ImageIndex >= 0 && c.ImageIndex < ImageList.Images.Count) c.Image = ImageList.Images[c.ImageIndex];
                CommandItems.Fill(strip.Items, Commands, CommandManager, false, command =>
                {
                    var e = new CommandEventArgs(command);
                    command.OnClick(e);
                    OnCommandClick(e);
                    // A copy of a manager's command (new UICommand(master)) is that manager's command too.
                    (CommandManager ?? command.Master?.CommandManager)?.RaiseCommandClick(e);
                });
                bool closed = false;
                strip.Closed += (s, e) => closed = true;
                // A control that opens the menu from its mouse handler still holds the mouse capture, which under
                // Mono would keep the clicks from the menu: it is released first.
                foreach (Form form in Application.OpenForms) ReleaseCapture(form);
                if (control != null && !screen) strip.Show(control, position);
                else strip.Show(position);
                while (!closed && strip.Visible) { Application.DoEvents(); System.Threading.Thread.Sleep(10); }
                Application.DoEvents();
                CommandItems.Fill(strip.Items, new UICommandCollection(), null, false, null);
            }
        }

        static void ReleaseCapture(Control control)
        {
            control.Capture = false;
            foreach (Control child in control.Controls) ReleaseCapture(child);
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
