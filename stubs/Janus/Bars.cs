// Plain stand-in for Janus Windows Forms' ButtonBar and ExplorerBar (Janus.Windows.ButtonBar, .ExplorerBar), which
// no registry serves. Both are a panel that draws its groups (a header each) and under each header either the
// group's items (one line each, with image and text) or the group's container control. Clicking an item selects
// it and raises ItemClick; clicking a header raises GroupClick (ButtonBar) or folds the group (ExplorerBar).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Janus.Windows.Bars
{
    /// <summary>Items or groups in order, reached by index or key.</summary>
    public class BarCollection<T> : IEnumerable where T : BarElement
    {
        readonly List<T> _list = new List<T>();
        internal Action Changed;
        public int Count => _list.Count;
        public T this[int index] => _list[index];
        public T this[string key] => _list.Find(e => e.Key == key);
        public T Add(T element) { _list.Add(element); Renumber(); return element; }
        public void AddRange(T[] elements) { _list.AddRange(elements); Renumber(); }
        public void Insert(int index, T element) { _list.Insert(index, element); Renumber(); }
        public void Remove(T element) { _list.Remove(element); Renumber(); }
        public void Clear() { _list.Clear(); Renumber(); }
        public int IndexOf(T element) => _list.IndexOf(element);
        public bool Contains(T element) => _list.Contains(element);
        public IEnumerator GetEnumerator() => _list.GetEnumerator();
        internal object Owner;
        void Renumber() { for (int i = 0; i < _list.Count; i++) { _list[i].Index = i; _list[i].OwnerGroup = Owner; } Changed?.Invoke(); }
        internal List<T> List => _list;
    }

    public class BarElement
    {
        string _text;
        Image _image;
        bool _visible = true, _enabled = true;
        internal Action Changed;
        internal object OwnerGroup;
        public string Key { get; set; }
        public string TagString { get; set; }
        public object Tag { get; set; }
        public string ToolTipText { get; set; }
        public int Index { get; internal set; }
        public Rectangle Bounds { get; internal set; }
        public string Text { get => _text; set { _text = value; Changed?.Invoke(); } }
        public Image Image { get => _image; set { _image = value; Changed?.Invoke(); } }
        public bool Visible { get => _visible; set { _visible = value; Changed?.Invoke(); } }
        public bool Enabled { get => _enabled; set { _enabled = value; Changed?.Invoke(); } }
    }

    public class BarGroup<TItem> : BarElement where TItem : BarElement
    {
        bool _expanded = true;
        public BarGroup() : this(new BarCollection<TItem>()) { }
        protected BarGroup(BarCollection<TItem> items) { Items = items; items.Owner = this; }
        /// <summary>The height of the group's header once laid out, else 0.</summary>
        public int HeaderHeight => Bounds.Height;
        public BarCollection<TItem> Items { get; }
        public bool Container { get; set; }
        public Control ContainerControl { get; set; }
        public int ContainerHeight { get; set; }
        public bool Expanded { get => _expanded; set { _expanded = value; Changed?.Invoke(); } }
    }

    /// <summary>The panel that lays out and draws the groups and items.</summary>
    public abstract class BarControl<TGroup, TItem> : Panel, ISupportInitialize
        where TGroup : BarGroup<TItem> where TItem : BarElement
    {
        const int HeaderHeight = 24, ItemHeight = 20;
        TItem _selected;

        protected BarControl()
        {
            Groups = new BarCollection<TGroup>();
            Groups.Changed = Relayout;
            DoubleBuffered = true;
            AutoScroll = true;
            BackColor = SystemColors.Window;
        }

        public BarCollection<TGroup> Groups { get; }

        public TItem SelectedItem
        {
            get => _selected;
            set { _selected = value; Invalidate(); }
        }

        /// <summary>The visible item at a point of the control, or Nothing.</summary>
        public TItem GetItemFromPoint(int x, int y)
        {
            foreach (TGroup g in Groups)
                if (g.Visible && g.Expanded && !g.Container)
                    foreach (TItem i in g.Items) if (i.Visible && i.Bounds.Contains(x, y)) return i;
            return null;
        }

        public void EnsureVisible(TItem item)
        {
            if (item == null) return;
            var b = item.Bounds;
            if (b.Bottom > ClientSize.Height || b.Top < 0)
                AutoScrollPosition = new Point(0, b.Top - AutoScrollPosition.Y);
        }

        public void BeginInit() { }
        public void EndInit() => Relayout();

        protected abstract void OnHeaderClick(TGroup group);
        protected abstract void OnItemClick(TItem item);

        void Relayout()
        {
            foreach (TGroup g in Groups)
            {
                g.Changed = Relayout;
                g.Items.Changed = Relayout;
                foreach (TItem i in g.Items) i.Changed = Relayout;
            }
            PerformLayout();
            Invalidate();
        }

        protected override void OnLayout(LayoutEventArgs e)
        {
            int y = AutoScrollPosition.Y, w = ClientSize.Width;
            foreach (TGroup g in Groups)
            {
                if (!g.Visible) { if (g.ContainerControl != null) g.ContainerControl.Visible = false; continue; }
                g.Bounds = new Rectangle(0, y, w, HeaderHeight);
                y += HeaderHeight;
                if (g.Container && g.ContainerControl != null)
                {
                    var c = g.ContainerControl;
                    if (c.Parent != this) Controls.Add(c);
                    c.Visible = g.Expanded;
                    if (g.Expanded)
                    {
                        int h = g.ContainerHeight > 0 ? g.ContainerHeight : c.Height;
                        c.SetBounds(1, y, w - 2, h);
                        y += h;
                    }
                }
                else if (g.Expanded)
                    foreach (TItem i in g.Items)
                        if (i.Visible) { i.Bounds = new Rectangle(0, y, w, ItemHeight); y += ItemHeight; }
            }
            AutoScrollMinSize = new Size(0, y - AutoScrollPosition.Y);
            base.OnLayout(e);
        }

        protected override void OnResize(EventArgs e) { base.OnResize(e); Relayout(); }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var gr = e.Graphics;
            foreach (TGroup g in Groups)
            {
                if (!g.Visible) continue;
                gr.FillRectangle(SystemBrushes.ControlDark, g.Bounds);
                DrawLine(gr, g.Image, g.Text, g.Bounds, new Font(Font, FontStyle.Bold), SystemColors.HighlightText);
                if (g.Container || !g.Expanded) continue;
                foreach (TItem i in g.Items)
                {
                    if (!i.Visible) continue;
                    if (i == _selected) gr.FillRectangle(SystemBrushes.Highlight, i.Bounds);
                    var color = !i.Enabled ? SystemColors.GrayText : i == _selected ? SystemColors.HighlightText : ForeColor;
                    DrawLine(gr, i.Image, i.Text, i.Bounds, ItemFont(i) ?? Font, color);
                }
            }
        }

        /// <summary>The font an item is drawn with, where its format style asks for another.</summary>
        protected virtual Font ItemFont(TItem item) => null;

        static void DrawLine(Graphics gr, Image image, string text, Rectangle r, Font font, Color color)
        {
            int x = r.X + 4;
            if (image != null) { gr.DrawImage(image, x, r.Y + (r.Height - 16) / 2, 16, 16); x += 20; }
            TextRenderer.DrawText(gr, text, font, new Rectangle(x, r.Y, r.Right - x, r.Height), color,
                TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            Focus();
            base.OnMouseDown(e);
        }

        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            if (e.Button != MouseButtons.Left) return;
            foreach (TGroup g in Groups)
                if (g.Visible && g.Bounds.Contains(e.Location)) { OnHeaderClick(g); return; }
            var item = GetItemFromPoint(e.X, e.Y);
            if (item != null && item.Enabled) { SelectedItem = item; OnItemClick(item); }
        }
    }
}

namespace Janus.Windows.ButtonBar
{
    using Janus.Windows.Bars;

    public enum VisualStyle { Standard, Office2003, Office2007 }
    public enum SelectionArea { Default, HeaderAndGroup, VisibleOnly }
    public enum ButtonBarView { LargeIcon, SmallIcon }
    public enum TriState { Empty, True, False }
    [Flags] public enum ThemedArea { None = 0 }
    public enum ImageDrawMode { Stretch, Crop }
    public enum DragMode { Default, None }
    public enum ButtonBarStyle { ButtonBar, ButtonBarText }
    public enum Alignment { Near, Center, Far }

    public class FormatStyle { public TriState FontBold { get; set; } public TriState FontUnderline { get; set; } }

    public class ButtonBarItem : BarElement
    {
        public ButtonBarItem() { }
        public ButtonBarItem(string text) { Text = text; }
        public ButtonBarGroup Group => OwnerGroup as ButtonBarGroup;
        public FormatStyle FormatStyle { get; } = new FormatStyle();
    }

    public class ButtonBarItemCollection : BarCollection<ButtonBarItem> { }

    public class ButtonBarGroup : BarGroup<ButtonBarItem>
    {
        public ButtonBarGroup() : base(new ButtonBarItemCollection()) { }
        public new ButtonBarItemCollection Items => (ButtonBarItemCollection)base.Items;
        /// <summary>
        /// View is only stored: this stub draws every item as one line with a 16-pixel image
        /// whatever the view, whereas the Janus ButtonBar shows the items of a LargeIcon group with
        /// large images.
        /// </summary>
        public ButtonBarView View { get; set; }
        public ImageDrawMode BackGroundImageDrawMode { get; set; }
        public Alignment TextAlignment { get; set; }
    }

    public class ButtonBarContainerControl : Panel { }

    public class VisualStyleAreas { public VisualStyle ItemsStyle { get; set; } public VisualStyle GroupsStyle { get; set; } }

    public class ItemEventArgs : EventArgs { public ItemEventArgs(ButtonBarItem item) { Item = item; } public ButtonBarItem Item { get; } }
    public class GroupEventArgs : EventArgs { public GroupEventArgs(ButtonBarGroup group) { Group = group; } public ButtonBarGroup Group { get; } }
    public delegate void ItemEventHandler(object sender, ItemEventArgs e);
    public delegate void GroupEventHandler(object sender, GroupEventArgs e);

    public class ButtonBar : BarControl<ButtonBarGroup, ButtonBarItem>
    {
        /// <summary>
        /// These settings, down to VisualStyleAreas, are only stored, and OnPaint and the mouse
        /// handling never read them, so the bar looks and behaves the same whatever they hold.
        /// SetButtonBarStyle below has an empty body, so it changes nothing either. In the Janus
        /// ButtonBar, these settings pick the visual style, the hover shadow, how the selection is
        /// kept and whether groups can be dragged.
        /// </summary>
        public bool AllowDragGroups { get; set; }
        public bool KeepSelection { get; set; }
        public bool ShadowOnHover { get; set; }
        public ImageDrawMode BackgroundImageDrawMode { get; set; }
        public DragMode DragMode { get; set; }
        public SelectionArea SelectionArea { get; set; }
        public ThemedArea ThemedAreas { get; set; }
        public VisualStyle VisualStyle { get; set; }
        public VisualStyleAreas VisualStyleAreas { get; } = new VisualStyleAreas();
        public void SetButtonBarStyle(ButtonBarStyle style) { }

        public event ItemEventHandler ItemClick;
        public event GroupEventHandler GroupClick;
        protected override void OnItemClick(ButtonBarItem item) => ItemClick?.Invoke(this, new ItemEventArgs(item));
        protected override void OnHeaderClick(ButtonBarGroup group) => GroupClick?.Invoke(this, new GroupEventArgs(group));
        /// <summary>
        /// Only FontBold set to True changes the font here, and it gives the bold control font.
        /// FontUnderline, and a FontBold of Empty or False, fall back to the control's font,
        /// whereas Janus applies each property set on a FormatStyle.
        /// </summary>
        protected override Font ItemFont(ButtonBarItem item) =>
            item.FormatStyle.FontBold == TriState.True ? new Font(Font, FontStyle.Bold) : null;
    }
}

namespace Janus.Windows.ExplorerBar
{
    using Janus.Windows.Bars;

    public enum TriState { Empty, True, False }
    public class FormatStyle { public TriState FontBold { get; set; } public TriState FontUnderline { get; set; } }

    public class ExplorerBarItem : BarElement { public ExplorerBarGroup Group => OwnerGroup as ExplorerBarGroup; }
    public class ExplorerBarGroup : BarGroup<ExplorerBarItem> { }
    public class ExplorerBarContainerControl : Panel { }

    public class ItemEventArgs : EventArgs { public ItemEventArgs(ExplorerBarItem item) { Item = item; } public ExplorerBarItem Item { get; } }
    public delegate void ItemEventHandler(object sender, ItemEventArgs e);

    public class ExplorerBar : BarControl<ExplorerBarGroup, ExplorerBarItem>
    {
        /// <summary>
        /// The ExplorerBar in this stub only keeps this format and never uses it when drawing, so
        /// an item under the mouse looks like any other. The Janus ExplorerBar shows the item under
        /// the mouse in this format.
        /// </summary>
        public FormatStyle HoverItemFormatStyle { get; } = new FormatStyle();
        public event ItemEventHandler ItemClick;
        protected override void OnItemClick(ExplorerBarItem item) => ItemClick?.Invoke(this, new ItemEventArgs(item));
        protected override void OnHeaderClick(ExplorerBarGroup group) => group.Expanded = !group.Expanded;
    }
}
