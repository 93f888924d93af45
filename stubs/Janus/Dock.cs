// Plain stand-in for Janus Windows Forms' panel manager (Janus.Windows.UI.Dock), which no registry serves.
// Written from the Tordezo callers only: a UIPanel is a Panel with a caption above its inner container; the
// manager docks its panels on the container control as the designer's panel info says; with TabbedMdi it shows
// the container's MDI children as a strip of tabs, activates the child whose tab is clicked and raises MdiTabClick.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Janus.Windows.UI.Dock
{
    /// <summary>
    /// Lays out captioned panels with Windows Forms docking, following the designer's panel info.
    /// With TabbedMdi on and a Form as ContainerControl, it keeps a TabControl of the form's MDI
    /// children in step as children are activated, retitled and closed. SetUpTabs builds that strip
    /// only once, after both ContainerControl and TabbedMdi are set. UpdateTabs rebuilds the strip
    /// and maximizes each child it meets for the first time.
    /// </summary>
    public enum PanelVisualStyle { Standard, Office2003, Office2007 }
    public enum PanelDockStyle { Left, Top, Right, Bottom, Fill }
    public enum CaptionDoubleClickAction { Default, None, TabbedMdi }
    public enum TabScrollButtons { Default, None }
    public enum PanelGroupStyle { Default, TabbedMdi }

    public class UIPanelInnerContainer : Panel { }

    public class UIPanel : Panel, ISupportInitialize
    {
        const int CaptionHeight = 22;
        UIPanelInnerContainer _inner;

        public UIPanel() { Padding = new Padding(0, CaptionHeight, 0, 0); }

        public Guid Id { get; set; }
        /// <summary>
        /// AllowPanelDrag, CloseButtonVisible and the other panel settings are only stored in this
        /// stub, and nothing reads them, so panels cannot be dragged, auto-hidden or closed, unlike
        /// Janus, which honours these settings.
        /// </summary>
        public InheritableBoolean AllowPanelDrag { get; set; }
        public InheritableBoolean AllowPanelDrop { get; set; }
        public InheritableBoolean AutoHideButtonVisible { get; set; }
        public InheritableBoolean CloseButtonVisible { get; set; }
        public CaptionDoubleClickAction CaptionDoubleClickAction { get; set; }
        public Point FloatingLocation { get; set; }
        public Size FloatingSize { get; set; }
        public bool BorderPanel { get; set; }
        public PanelVisualStyle VisualStyle { get; set; }

        public UIPanelInnerContainer InnerContainer
        {
            get => _inner;
            set
            {
                if (_inner != null) Controls.Remove(_inner);
                _inner = value;
                if (value != null) { value.Dock = DockStyle.Fill; Controls.Add(value); }
            }
        }

        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); Invalidate(); }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var caption = new Rectangle(0, 0, Width, CaptionHeight);
            e.Graphics.FillRectangle(SystemBrushes.ActiveCaption, caption);
            TextRenderer.DrawText(e.Graphics, Text, Font, caption, SystemColors.ActiveCaptionText, TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UIPanelCollection : IEnumerable
    {
        readonly List<UIPanel> _list = new List<UIPanel>();
        public int Count => _list.Count;
        public UIPanel this[int index] => _list[index];
        public void Add(UIPanel panel) => _list.Add(panel);
        public IEnumerator GetEnumerator() => _list.GetEnumerator();
        internal UIPanel Find(Guid id) => _list.Find(p => p.Id == id);
    }

    /// <summary>The tab of one MDI child form.</summary>
    public class UIMdiChildTab
    {
        internal UIMdiChildTab(Form form) { Form = form; }
        public Form Form { get; }
    }

    public class UIMdiTabGroup
    {
        internal UIMdiTabGroup(IEnumerable<UIMdiChildTab> tabs) { MdiTabs = new List<UIMdiChildTab>(tabs); }
        public IList MdiTabs { get; }
    }

    public class MdiTabEventArgs : EventArgs
    {
        public MdiTabEventArgs(UIMdiChildTab tab) { Tab = tab; }
        public UIMdiChildTab Tab { get; }
    }
    public delegate void MdiTabEventHandler(object sender, MdiTabEventArgs e);

    public class TabbedMdiSettings
    {
        public bool UseFormIcons { get; set; }
        public bool ShowCloseButton { get; set; }
        public TabScrollButtons ScrollButtons { get; set; }
        public StringTrimming TabCaptionTrimming { get; set; }
    }

    public class UIPanelManager : Component, ISupportInitialize
    {
        readonly List<Tuple<Guid, PanelDockStyle, Size, bool>> _dockInfo = new List<Tuple<Guid, PanelDockStyle, Size, bool>>();
        readonly List<Form> _children = new List<Form>();
        Control _container;
        TabControl _tabs;
        bool _tabbedMdi, _updatingTabs;

        public UIPanelManager() { }
        public UIPanelManager(IContainer container) { container?.Add(this); }

        public UIPanelCollection Panels { get; } = new UIPanelCollection();
        public bool AllowPanelDrag { get; set; }
        public bool AllowPanelDrop { get; set; }
        public bool UseThemes { get; set; }
        public Color BackColorGradientAutoHideStrip { get; set; }
        public PanelVisualStyle VisualStyle { get; set; }
        public TabbedMdiSettings TabbedMdiSettings { get; } = new TabbedMdiSettings();

        public Control ContainerControl { get => _container; set { _container = value; SetUpTabs(); if (value != null) value.ControlAdded += OnControlAdded; } }
        public bool TabbedMdi { get => _tabbedMdi; set { _tabbedMdi = value; SetUpTabs(); } }

        public event MdiTabEventHandler MdiTabClick;

        /// <summary>The MDI children of the container as one group of tabs, in the order they were opened.</summary>
        public IList MdiTabGroups
        {
            get
            {
                if (_tabs != null && _container is Form form) UpdateTabs(form);
                var groups = new List<UIMdiTabGroup>();
                if (_children.Count > 0) groups.Add(new UIMdiTabGroup(_children.ConvertAll(f => new UIMdiChildTab(f))));
                return groups;
            }
        }

        public void BeginPanelInfo() => _dockInfo.Clear();
        public void AddDockPanelInfo(Guid id, PanelDockStyle dockStyle, Size size, bool visible) => _dockInfo.Add(Tuple.Create(id, dockStyle, size, visible));
        /// <summary>
        /// Both floating panel info overloads ignore all their arguments in this stub, so no panel
        /// is ever floated, unlike Janus, which shows such panels in floating windows.
        /// </summary>
        public void AddFloatingPanelInfo(Guid id, Point location, Size size, bool visible) { }
        public void AddFloatingPanelInfo(Guid id, PanelGroupStyle groupStyle, bool visible, Point location, Size size, bool floating) { }

        /// <summary>Docks each panel as its info says, the filling one last.</summary>
        public void EndPanelInfo()
        {
            foreach (var info in _dockInfo)
            {
                var panel = Panels.Find(info.Item1);
                if (panel == null) continue;
                panel.Dock = ToDockStyle(info.Item2);
                if (panel.Dock != DockStyle.Fill) panel.Size = info.Item3;
                panel.Visible = info.Item4;
            }
            foreach (UIPanel panel in Panels) if (panel.Dock == DockStyle.Fill) panel.BringToFront();
        }

        public void SuspendPanelLayout() => _container?.SuspendLayout();
        public void ResumePanelLayout() => _container?.ResumeLayout();
        public void BeginInit() { }
        public void EndInit() { }

        static DockStyle ToDockStyle(PanelDockStyle style) =>
            style == PanelDockStyle.Left ? DockStyle.Left : style == PanelDockStyle.Top ? DockStyle.Top :
            style == PanelDockStyle.Right ? DockStyle.Right : style == PanelDockStyle.Bottom ? DockStyle.Bottom : DockStyle.Fill;

        /// <summary>A filling panel docks in what the docked ones leave, in whatever order the designer adds them.</summary>
        static void OnControlAdded(object sender, ControlEventArgs e) { if (e.Control is UIPanel panel && panel.Dock == DockStyle.Fill) panel.BringToFront(); }

        void SetUpTabs()
        {
            if (!_tabbedMdi || !(_container is Form form) || _tabs != null) return;
            _tabs = new TabControl { Dock = DockStyle.Top, Height = 22 };
            _tabs.SelectedIndexChanged += (s, e) =>
            {
                if (_updatingTabs || _tabs.SelectedIndex < 0) return;
                var child = _children[_tabs.SelectedIndex];
                child.Activate();
                MdiTabClick?.Invoke(this, new MdiTabEventArgs(new UIMdiChildTab(child)));
            };
            form.Controls.Add(_tabs);
            form.MdiChildActivate += (s, e) => UpdateTabs(form);
        }

        void UpdateTabs(Form form)
        {
            _children.RemoveAll(f => f.IsDisposed || !Array.Exists(form.MdiChildren, c => c == f));
            foreach (var child in form.MdiChildren)
                if (!_children.Contains(child))
                {
                    _children.Add(child);
                    child.WindowState = FormWindowState.Maximized;
                    child.TextChanged += (s, e) => UpdateTabs(form);
                    child.FormClosed += (s, e) => { _children.Remove(child); UpdateTabs(form); };
                }
            _updatingTabs = true;
            _tabs.TabPages.Clear();
            foreach (var child in _children) _tabs.TabPages.Add(child.Text);
            _tabs.SelectedIndex = _children.IndexOf(form.ActiveMdiChild);
            _updatingTabs = false;
        }
    }
}
