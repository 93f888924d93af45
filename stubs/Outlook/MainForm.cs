// Outlook stand-in: the explorer window (folders, the folder's items, the command bars as toolbars
// and the "Context Menu" bar as the items' context menu) and the inspector window of an item.
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Tordezo.Stubs.Outlook
{
    public sealed class MainForm : Form
    {
        private readonly OutlookApplication m_Application;
        private readonly ExplorerWindow m_Explorer;
        private readonly BarsView m_Toolbars;
        private readonly ListBox m_Folders = new ListBox { Dock = DockStyle.Left, Width = 140 };
        private readonly ListView m_Items = new ListView { Dock = DockStyle.Fill, View = View.Details, FullRowSelect = true };

        public MainForm(OutlookApplication application, ExplorerWindow explorer)
        {
            m_Application = application;
            m_Explorer = explorer;
            Text = "Outlook";
            Width = 800;
            Height = 500;

            m_Items.Columns.Add("Item", 600);
            Controls.Add(m_Items);
            Controls.Add(m_Folders);
            m_Toolbars = new BarsView(this, explorer.Bars);

            foreach (Folder folder in application.Folders)
            {
                m_Folders.Items.Add(folder.Name);
                folder.Changed += ShowItems;
            }
            m_Folders.SelectedIndex = Array.IndexOf(application.Folders, explorer.Folder);
            ShowItems();

            m_Folders.SelectedIndexChanged += (s, e) =>
            {
                Folder folder = application.Folders[m_Folders.SelectedIndex];
                if (folder != m_Explorer.Folder) m_Explorer.SwitchFolder(folder);
                ShowItems();
            };
            m_Items.SelectedIndexChanged += (s, e) =>
            {
                var items = new List<Item>();
                foreach (ListViewItem row in m_Items.SelectedItems) items.Add((Item)row.Tag);
                m_Explorer.Select(items.ToArray());
            };
            m_Items.MouseUp += (s, e) =>
            {
                if (e.Button != MouseButtons.Right) return;
                // As in Outlook, the item right-clicked is selected (Mono's list does not) before its menu is made.
                ListViewItem row = m_Items.GetItemAt(e.X, e.Y);
                if (row != null && !row.Selected) { m_Items.SelectedItems.Clear(); row.Selected = true; }
                BarsView.Menu(m_Explorer.Bars.NewContextMenu().Items).Show(m_Items, e.Location);
            };
            m_Items.DoubleClick += (s, e) =>
            {
                if (m_Items.SelectedItems.Count == 1) new InspectorForm(m_Application.OpenInspector((Item)m_Items.SelectedItems[0].Tag)).Show(this);
            };
            FormClosed += (s, e) => m_Explorer.Close();
        }

        private void ShowItems()
        {
            m_Items.Items.Clear();
            foreach (Item item in m_Explorer.Folder.List) m_Items.Items.Add(new ListViewItem(item.Title) { Tag = item });
        }
    }

    public sealed class InspectorForm : Form
    {
        public InspectorForm(InspectorWindow inspector)
        {
            Text = inspector.Item.Title;
            Width = 600;
            Height = 400;
            // The item's fields are shown read-only, unlike an Outlook inspector, where they can
            // be edited.
            var fields = new TextBox { Dock = DockStyle.Fill, Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Both };
            foreach (var property in inspector.Item.GetType().GetProperties())
            {
                if (property.PropertyType == typeof(string) || property.PropertyType == typeof(DateTime) || property.PropertyType == typeof(bool))
                    fields.AppendText(property.Name + ": " + property.GetValue(inspector.Item, null) + Environment.NewLine);
            }
            foreach (Property property in ((Properties)inspector.Item.UserProperties).List)
                fields.AppendText(property.Name + ": " + property.Value + Environment.NewLine);
            Controls.Add(fields);
            new BarsView(this, inspector.Bars);
            FormClosed += (s, e) => inspector.Close();
        }
    }

    // Draws a window's command bars as toolbars, again whenever a bar or a control changes.
    internal sealed class BarsView
    {
        private readonly Form m_Form;
        private readonly Bars m_Bars;
        private readonly Panel m_Panel = new Panel { Dock = DockStyle.Top, AutoSize = true };
        private readonly Dictionary<Popup, ToolStripDropDownItem> m_Popups = new Dictionary<Popup, ToolStripDropDownItem>();
        private int m_Version = -1;

        public BarsView(Form form, Bars bars)
        {
            m_Form = form;
            m_Bars = bars;
            form.Controls.Add(m_Panel);
            var timer = new Timer { Interval = 250, Enabled = true };
            timer.Tick += (s, e) => { if (m_Version != Bars.Version) Draw(); };
            form.FormClosed += (s, e) => timer.Dispose();
            Popup.Opening += Open;
            form.FormClosed += (s, e) => Popup.Opening -= Open;
            Draw();
        }

        private void Open(Popup popup)
        {
            Draw();
            ToolStripDropDownItem item;
            if (m_Popups.TryGetValue(popup, out item) && item.Visible) item.ShowDropDown();
        }

        private void Draw()
        {
            m_Version = Bars.Version;
            m_Popups.Clear();
            m_Panel.Controls.Clear();
            foreach (Bar bar in m_Bars.List)
            {
                if (!bar.Visible || bar.Name == Bars.ContextMenuName) continue;
                var strip = new ToolStrip { LayoutStyle = ToolStripLayoutStyle.Flow };
                foreach (Control control in bar.Items.List)
                {
                    if (control.BeginGroup && strip.Items.Count > 0) strip.Items.Add(new ToolStripSeparator());
                    ToolStripItem item;
                    var popup = control as Popup;
                    if (popup != null)
                    {
                        var dropDown = new ToolStripDropDownButton(popup.Caption);
                        Fill(dropDown, popup.Items, m_Popups);
                        m_Popups[popup] = dropDown;
                        item = dropDown;
                    }
                    else
                    {
                        var button = (Button)control;
                        item = new ToolStripButton(button.Caption, null, (s, e) => button.Execute());
                    }
                    item.Visible = control.Visible;
                    item.Enabled = control.Enabled;
                    strip.Items.Add(item);
                }
                m_Panel.Controls.Add(strip);
                strip.BringToFront();
            }
        }

        // A context menu of a bar's controls.
        public static ContextMenuStrip Menu(Controls controls)
        {
            var menu = new ContextMenuStrip();
            var item = new ToolStripMenuItem();
            Fill(item, controls, new Dictionary<Popup, ToolStripDropDownItem>());
            menu.Items.AddRange(item.DropDownItems);
            return menu;
        }

        private static void Fill(ToolStripDropDownItem parent, Controls controls, Dictionary<Popup, ToolStripDropDownItem> popups)
        {
            foreach (Control control in controls.List)
            {
                if (!control.Visible) continue;
                if (control.BeginGroup && parent.DropDownItems.Count > 0) parent.DropDownItems.Add(new ToolStripSeparator());
                var item = new ToolStripMenuItem(control.Caption) { Enabled = control.Enabled };
                var popup = control as Popup;
                if (popup != null)
                {
                    Fill(item, popup.Items, popups);
                    popups[popup] = item;
                }
                else
                {
                    var button = (Button)control;
                    item.Click += (s, e) => button.Execute();
                }
                parent.DropDownItems.Add(item);
            }
        }
    }
}
