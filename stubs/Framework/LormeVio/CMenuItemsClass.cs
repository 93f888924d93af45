// Framework stand-in: LormeVio.CMenuItems, a pop-up menu the core builds for a program: items
// added with a caption and a value; Display shows it at the mouse and answers the item chosen,
// Nothing when the menu is closed without a choice.
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;

namespace LormeVio
{
    public class CMenuItemsClass : CMenuItems
    {
        readonly List<CMenuItem> _items = new List<CMenuItem>();

        public int Count { get { return _items.Count; } }
        public IEnumerator GetEnumerator() { return _items.GetEnumerator(); }
        public void Clear() { _items.Clear(); }

        public CMenuItem Add(string Name, string Caption, string Value, bool Visible = true)
        {
            var item = new MenuItem(Name, Caption, Value, Visible);
            _items.Add(item);
            return item;
        }

        public CMenuItem Display(int hWnd)
        {
            CMenuItem chosen = null;
            using (var menu = new ContextMenuStrip())
            {
                foreach (MenuItem item in _items)
                    if (item.Visible)
                    {
                        MenuItem current = item;
                        menu.Items.Add(item.Caption).Click += delegate { chosen = current; };
                    }
                ReleaseCapture(Control.FromHandle((System.IntPtr)hWnd));
                menu.Show(Cursor.Position);
                while (menu.Visible)
                    Application.DoEvents();
                Application.DoEvents();
            }
            return chosen;
        }

        /// <summary>
        /// Takes the mouse capture from the control of the window that holds it from the click
        /// that opens the menu, and lets it go: under Mono the capture keeps the next click from
        /// the menu.
        /// </summary>
        static void ReleaseCapture(Control window)
        {
            if (window == null)
                return;
            window.Capture = true;
            window.Capture = false;
        }

        class MenuItem : CMenuItem
        {
            internal MenuItem(string name, string caption, string value, bool visible)
            {
                Name = name;
                Caption = caption;
                Value = value;
                Visible = visible;
            }

            internal string Name { get; private set; }
            internal string Caption { get; private set; }
            public string Value { get; private set; }
            internal bool Visible { get; private set; }
        }

        #region Declared by the interfaces, not called: they throw
        global::LormeVio.CMenuItem global::LormeVio._CMenuItems.CreateMenuItem(global::System.String Name, global::System.String Caption, global::System.String Value, global::System.Boolean Visible) { throw new global::System.NotImplementedException(); }
        global::LormeVio.CMenuItem global::LormeVio._CMenuItems.DisplayMenu(global::System.Int32 hWnd, global::System.Single x, global::System.Single Y) { throw new global::System.NotImplementedException(); }
        global::LormeVio.CMenuItem global::LormeVio._CMenuItems.DisplayXP() { throw new global::System.NotImplementedException(); }
        global::LormeVio.CMenuItem global::LormeVio._CMenuItems.DisplayXPEx(global::System.Int32 x, global::System.Int32 Y) { throw new global::System.NotImplementedException(); }
        global::LormeVio.CMenuItem global::LormeVio._CMenuItems.Insert(global::LormeVio.CMenuItem MenuItem, ref global::System.Int32 Before) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CMenuItems.AddMenuItem(ref global::LormeVio.CMenuItem MenuItem) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CMenuItems.Remove(ref global::System.Object Index) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._CMenuItems.Sort() { throw new global::System.NotImplementedException(); }
        event global::LormeVio.__CMenuItems_ItemClickEventHandler global::LormeVio.__CMenuItems_Event.ItemClick { add { throw new global::System.NotImplementedException(); } remove { throw new global::System.NotImplementedException(); } }
        event global::LormeVio.__CMenuItems_PopupEventHandler global::LormeVio.__CMenuItems_Event.Popup { add { throw new global::System.NotImplementedException(); } remove { throw new global::System.NotImplementedException(); } }
        global::System.Int32 global::PelbeVan._ISubclass.WindowProc(global::System.Int32 hWnd, global::System.Int32 uMsg, global::System.Int32 wParam, global::System.Int32 lParam) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
