// Plain stand-in for Janus Windows Forms' status bar and tab control (Janus.Windows.UI.StatusBar, .Tab), which no
// registry serves: the status bar is a StatusStrip showing its panels (texts or a progress bar), the tab a TabControl.
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Janus.Windows.UI.StatusBar
{
    public enum StatusBarPanelType { Text, ProgressBar }

    public class UIStatusBarPanel
    {
        internal ToolStripStatusLabel Label = new ToolStripStatusLabel { TextAlign = ContentAlignment.MiddleLeft };
        internal ToolStripProgressBar Bar = new ToolStripProgressBar();
        StatusBarPanelType _type;
        public UIStatusBarPanel() { Bar.Visible = false; Label.BorderSides = ToolStripStatusLabelBorderSides.All; }
        public string Key { get; set; }
        public string Text { get => Label.Text; set => Label.Text = value; }
        public string ToolTipText { get => Label.ToolTipText; set => Label.ToolTipText = value; }
        public Image Image { get => Label.Image; set => Label.Image = value; }
        public int Width { get => Label.Width; set { Label.AutoSize = false; Label.Width = value; Bar.Width = value; } }
        /// <summary>
        /// MinWidth, BorderColor and Alignment are only stored here, and nothing passes them to the
        /// label or the bar, so setting them changes nothing on screen.
        /// </summary>
        public int MinWidth { get; set; }
        /// <summary>
        /// The getter checks only Spring, so a panel set to Contents reads back as None in this
        /// stub, whereas a real property returns the value that was set.
        /// </summary>
        public StatusBarPanelAutoSize AutoSize { get => Label.Spring ? StatusBarPanelAutoSize.Spring : StatusBarPanelAutoSize.None; set { Label.Spring = value == StatusBarPanelAutoSize.Spring; Label.AutoSize = value == StatusBarPanelAutoSize.Contents; } }
        public bool DrawBorder { get => Label.BorderSides != ToolStripStatusLabelBorderSides.None; set => Label.BorderSides = value ? ToolStripStatusLabelBorderSides.All : ToolStripStatusLabelBorderSides.None; }
        public Color BorderColor { get; set; }
        public HorizontalAlignment Alignment { get; set; }
        public bool Visible { get => _type == StatusBarPanelType.ProgressBar ? Bar.Visible : Label.Visible; set { if (_type == StatusBarPanelType.ProgressBar) Bar.Visible = value; else Label.Visible = value; } }
        public StatusBarPanelType PanelType { get => _type; set { _type = value; Bar.Visible = value == StatusBarPanelType.ProgressBar; Label.Visible = !Bar.Visible; } }
        public int ProgressBarValue { get => Bar.Value; set => Bar.Value = value; }
        public int ProgressBarMinValue { get => Bar.Minimum; set => Bar.Minimum = value; }
        public int ProgressBarMaxValue { get => Bar.Maximum; set => Bar.Maximum = value; }
    }

    public class UIStatusBarPanelCollection : IEnumerable
    {
        readonly UIStatusBar _bar;
        readonly List<UIStatusBarPanel> _list = new List<UIStatusBarPanel>();
        internal UIStatusBarPanelCollection(UIStatusBar bar) { _bar = bar; }
        public int Count => _list.Count;
        public UIStatusBarPanel this[int index] => _list[index];
        public UIStatusBarPanel this[string key] => _list.Find(p => p.Key == key);
        public void Add(UIStatusBarPanel panel) { _list.Add(panel); _bar.Items.Add(panel.Label); _bar.Items.Add(panel.Bar); }
        public void AddRange(UIStatusBarPanel[] panels) { foreach (var p in panels) Add(p); }
        public void Remove(UIStatusBarPanel panel) { _list.Remove(panel); _bar.Items.Remove(panel.Label); _bar.Items.Remove(panel.Bar); }
        public IEnumerator GetEnumerator() => _list.GetEnumerator();
    }

    public class UIStatusBar : StatusStrip
    {
        public UIStatusBar() { Panels = new UIStatusBarPanelCollection(this); }
        public UIStatusBarPanelCollection Panels { get; }
        public Color PanelsBorderColor { get; set; }
        public VisualStyle VisualStyle { get; set; }
    }
}

namespace Janus.Windows.UI.Tab
{
    public class UITab : TabControl, ISupportInitialize
    {
        public UITab() { TabPages = new UITabPageCollection(base.TabPages); }
        public new UITabPageCollection TabPages { get; }
        public VisualStyle VisualStyle { get; set; }
        /// <summary>
        /// Both do nothing here, so settings made between them take effect at once.
        /// </summary>
        public void BeginInit() { }
        public void EndInit() { }
    }
    public class UITabPage : TabPage
    {
        public UITabPage() { }
        public UITabPage(string text) : base(text) { }
        /// <summary>Whether the page is the one shown; setting it shows the page.</summary>
        public bool Selected
        {
            get => Parent is TabControl t && t.SelectedTab == this;
            set { if (value && Parent is TabControl t) t.SelectedTab = this; }
        }
    }

    public class UITabPageCollection : System.Collections.IEnumerable
    {
        readonly TabControl.TabPageCollection _pages;
        internal UITabPageCollection(TabControl.TabPageCollection pages) { _pages = pages; }
        public int Count => _pages.Count;
        public UITabPage this[int index] => (UITabPage)_pages[index];
        public void Add(UITabPage page) => _pages.Add(page);
        public void AddRange(UITabPage[] pages) => _pages.AddRange(pages);
        public void Remove(UITabPage page) => _pages.Remove(page);
        public void Clear() => _pages.Clear();
        public System.Collections.IEnumerator GetEnumerator() => _pages.GetEnumerator();
    }
}
