// Outlook stand-in: Office's command bars of a window (explorer or inspector). A bar holds buttons
// and popups; the window shows each visible bar as a toolbar (MainForm), and the bar named
// "Context Menu" as the list's context menu.
using System;
using System.Collections;
using System.Collections.Generic;
using Microsoft.Office.Core;

namespace Tordezo.Stubs.Outlook
{
    public sealed class Bars : CommandBars
    {
        public const string ContextMenuName = "Context Menu";

        private readonly EventSource m_Events = new EventSource("Microsoft.Office.Core._CommandBarsEvents_EventProvider");
        internal readonly List<Bar> List = new List<Bar>();

        // Counts every change of the bars and their controls, so that a window knows to draw them again.
        public static int Version;

        public Bars()
        {
            List.Add(new Bar(this, ContextMenuName));
        }

        public Bar ContextMenu
        {
            get { return List.Find(b => b.Name == ContextMenuName); }
        }

        public CommandBar Add(object Name, object Position, object MenuBar, object Temporary)
        {
            var bar = new Bar(this, Name as string ?? "");
            List.Add(bar);
            Version++;
            return bar;
        }

        public IEnumerator GetEnumerator()
        {
            return List.ToArray().GetEnumerator();
        }

        // As Outlook does before it shows a context menu: a new, empty "Context Menu" bar, then OnUpdate.
        public Bar NewContextMenu()
        {
            List.Remove(ContextMenu);
            var bar = new Bar(this, ContextMenuName);
            List.Add(bar);
            RaiseOnUpdate();
            return bar;
        }

        public void RaiseOnUpdate()
        {
            m_Events.Raise<_CommandBarsEvents>(s => s.OnUpdate());
        }

        event _CommandBarsEvents_OnUpdateEventHandler _CommandBarsEvents_Event.OnUpdate
        {
            add { m_Events.Provider<_CommandBarsEvents_Event>().OnUpdate += value; }
            remove { EventSource.Remove(() => m_Events.Provider<_CommandBarsEvents_Event>().OnUpdate -= value); }
        }
    }

    public sealed class Bar : CommandBar
    {
        private readonly Bars m_Owner;
        private readonly Controls m_Controls = new Controls();

        internal Bar(Bars owner, string name)
        {
            m_Owner = owner;
            Name = name;
        }

        public string Name { get; set; }
        public MsoBarProtection Protection { get; set; }
        public bool Visible { get { return m_Visible; } set { m_Visible = value; Bars.Version++; } }
        private bool m_Visible;

        public CommandBarControls Controls { get { return m_Controls; } }
        public Controls Items { get { return m_Controls; } }

        public void Delete()
        {
            m_Owner.List.Remove(this);
            Bars.Version++;
        }
    }

    public sealed class Controls : CommandBarControls
    {
        internal readonly List<Control> List = new List<Control>();

        public int Count { get { return List.Count; } }

        // Office's Item: the control at a position counted from 1.
        public CommandBarControl this[object Index] { get { return List[System.Convert.ToInt32(Index) - 1]; } }

        public CommandBarControl Add(object Type, object Id, object Parameter, object Before, object Temporary)
        {
            Control control;
            if (Type is MsoControlType && (MsoControlType)Type == MsoControlType.msoControlPopup)
                control = new Popup(this);
            else
                control = new Button(this);
            List.Add(control);
            Bars.Version++;
            return control;
        }

        // Office's walk over the controls: by position on the live list, so that a control
        // deleted during the walk moves the next one into its place, which the walk then passes.
        public IEnumerator GetEnumerator()
        {
            for (int i = 0; i < List.Count; i++)
                yield return List[i];
        }

        // The control whose caption is given, at any depth (the user finding a button).
        public Control Find(string caption)
        {
            foreach (Control control in List)
            {
                if (control.Caption == caption) return control;
                var popup = control as Popup;
                Control found = popup == null ? null : popup.Items.Find(caption);
                if (found != null) return found;
            }
            return null;
        }
    }

    public abstract class Control : CommandBarControl
    {
        private readonly Controls m_Owner;
        private string m_Caption;
        private bool m_Visible = true, m_Enabled = true, m_BeginGroup;

        protected Control(Controls owner)
        {
            m_Owner = owner;
        }

        public string Caption { get { return m_Caption; } set { m_Caption = value; Bars.Version++; } }
        public string Tag { get; set; }
        public string Parameter { get; set; }
        public bool Visible { get { return m_Visible; } set { m_Visible = value; Bars.Version++; } }
        public bool Enabled { get { return m_Enabled; } set { m_Enabled = value; Bars.Version++; } }
        public bool BeginGroup { get { return m_BeginGroup; } set { m_BeginGroup = value; Bars.Version++; } }

        // A control already deleted (another handler cleared the bar) is left as it is.
        public void Delete(object Temporary)
        {
            m_Owner.List.Remove(this);
            Bars.Version++;
        }
    }

    public sealed class Button : Control, CommandBarButton
    {
        private readonly EventSource m_Events = new EventSource("Microsoft.Office.Core._CommandBarButtonEvents_EventProvider");

        internal Button(Controls owner) : base(owner) { }

        public MsoButtonStyle Style { get; set; }
        public int FaceId { get; set; }
        public object Picture { get; set; }
        public object Mask { get; set; }

        // The user clicking the button.
        public void Execute()
        {
            bool cancelDefault = false;
            m_Events.Raise<_CommandBarButtonEvents>(s => s.Click(this, ref cancelDefault));
        }

        event _CommandBarButtonEvents_ClickEventHandler _CommandBarButtonEvents_Event.Click
        {
            add { m_Events.Provider<_CommandBarButtonEvents_Event>().Click += value; }
            remove { EventSource.Remove(() => m_Events.Provider<_CommandBarButtonEvents_Event>().Click -= value); }
        }
    }

    public sealed class Popup : Control, CommandBarPopup
    {
        private readonly Controls m_Controls = new Controls();

        internal Popup(Controls owner) : base(owner) { }

        public CommandBarControls Controls { get { return m_Controls; } }
        public Controls Items { get { return m_Controls; } }

        // Dropping the popup down: the window that shows it opens it.
        public static event Action<Popup> Opening;

        public void Execute()
        {
            if (Opening != null) Opening(this);
        }
    }
}
