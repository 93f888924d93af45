// Plain stand-in for Janus Windows Forms' schedule (Janus.Windows.Schedule), which no registry serves.
// Written from the Tordezo callers only: a ListView listing the days the view shows (day, work week, week or
// month from Date) as time spans, an hour of DayStartHour to DayEndHour each (a day each in the month), with
// their appointments among them, one line each with start, end, subject and owner. Adding, changing and
// removing appointments raise the Schedule events; selecting and double-clicking a line raise
// SelectedAppointmentsChanged and AppointmentDoubleClick, the Delete key removes it when AllowDelete is on.
// With AddWhileTyping, a character typed on the selected spans starts a new appointment over them and the
// current owner, its text typed in place: Enter or leaving it adds it (AddingAppointment may cancel), Escape
// drops it.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Janus.Windows.Schedule
{
    public enum ScheduleView { Day, WorkWeek, Week, Month }
    public enum TriState { Empty, True, False }
    public enum VisualStyle { Standard, Office2003, Office2007 }
    public enum TimeFormat { Automatic, TwelveHours, TwentyFourHours }
    public enum AllowAppointmentDrag { True, False }
    public enum AddNewMode { Default, AddWhileTyping, None }
    public enum AppointmentChange { Text, Description, StartTime, EndTime, Owner }

    public class FormatStyle { public TriState FontBold { get; set; } }

    public struct DateRange
    {
        public DateRange(DateTime start, DateTime end) { Start = start; End = end; }
        public DateTime Start { get; }
        public DateTime End { get; }
    }

    public class ScheduleAppointment
    {
        string _text, _description;
        DateTime _start, _end;
        object _owner;
        internal Schedule Schedule;

        public ScheduleAppointment() { }
        public ScheduleAppointment(DateTime startTime, DateTime endTime) { _start = startTime; _end = endTime; }
        public object Tag { get; set; }
        public object Value { get; set; }
        public FormatStyle FormatStyle { get; } = new FormatStyle();
        public int Index => Schedule?.Appointments.IndexOf(this) ?? -1;
        public string Text { get => _text; set { _text = value; Changed(AppointmentChange.Text); } }
        public string Description { get => _description; set { _description = value; Changed(AppointmentChange.Description); } }
        public DateTime StartTime { get => _start; set { _start = value; Changed(AppointmentChange.StartTime); } }
        public DateTime EndTime { get => _end; set { _end = value; Changed(AppointmentChange.EndTime); } }
        /// <summary>The value of the owner the appointment belongs to, or Nothing.</summary>
        public object Owner { get => _owner; set { _owner = value; Changed(AppointmentChange.Owner); } }

        void Changed(AppointmentChange change) => Schedule?.OnAppointmentChanged(this, change);
    }

    public class ScheduleAppointmentOwner
    {
        public ScheduleAppointmentOwner(object value, string text, int imageIndex) { Value = value; Text = text; ImageIndex = imageIndex; }
        public object Value { get; set; }
        public string Text { get; set; }
        public int ImageIndex { get; set; }
    }

    public class ScheduleAppointmentOwnerCollection : IEnumerable
    {
        readonly List<ScheduleAppointmentOwner> _list = new List<ScheduleAppointmentOwner>();
        internal Action Changed;
        public int Count => _list.Count;
        /// <summary>The owner with the given value.</summary>
        public ScheduleAppointmentOwner this[object value] => _list.Find(o => Equals(o.Value, value) || Convert.ToString(o.Value) == Convert.ToString(value));
        public ScheduleAppointmentOwner Add(object value, string text, int imageIndex)
        {
            var owner = new ScheduleAppointmentOwner(value, text, imageIndex);
            _list.Add(owner);
            Changed?.Invoke();
            return owner;
        }
        public void Clear() { _list.Clear(); Changed?.Invoke(); }
        public IEnumerator GetEnumerator() => _list.GetEnumerator();
    }

    public class ScheduleAppointmentCollection : IEnumerable
    {
        readonly Schedule _schedule;
        readonly List<ScheduleAppointment> _list = new List<ScheduleAppointment>();
        internal ScheduleAppointmentCollection(Schedule schedule) { _schedule = schedule; }
        public int Count => _list.Count;
        public ScheduleAppointment this[int index] => _list[index];
        public int IndexOf(ScheduleAppointment appointment) => _list.IndexOf(appointment);

        /// <summary>Adds the appointment unless an AddingAppointment handler cancels it.</summary>
        public ScheduleAppointment Add(ScheduleAppointment appointment)
        {
            var adding = new AddAppointmentEventArgs(appointment);
            _schedule.OnAddingAppointment(adding);
            if (adding.Cancel) return null;
            appointment.Schedule = _schedule;
            _list.Add(appointment);
            _schedule.OnAppointmentAdded(appointment);
            return appointment;
        }

        public void Remove(ScheduleAppointment appointment)
        {
            var removing = new AppointmentCancelEventArgs(appointment);
            _schedule.OnRemovingAppointment(removing);
            if (removing.Cancel) return;
            _list.Remove(appointment);
            appointment.Schedule = null;
            _schedule.ShowAppointments();
        }

        public void Clear() { foreach (var a in _list.ToArray()) Remove(a); }
        public IEnumerator GetEnumerator() => _list.GetEnumerator();
    }

    public class AppointmentEventArgs : EventArgs { public AppointmentEventArgs(ScheduleAppointment appointment) { Appointment = appointment; } public ScheduleAppointment Appointment { get; } }
    public class AppointmentCancelEventArgs : CancelEventArgs { public AppointmentCancelEventArgs(ScheduleAppointment appointment) { Appointment = appointment; } public ScheduleAppointment Appointment { get; } }
    public class AddAppointmentEventArgs : CancelEventArgs { public AddAppointmentEventArgs(ScheduleAppointment appointment) { Appointment = appointment; } public ScheduleAppointment Appointment { get; } }
    public class AppointmentChangeEventArgs : EventArgs
    {
        public AppointmentChangeEventArgs(ScheduleAppointment appointment, AppointmentChange change) { Appointment = appointment; PropertyChanged = change; }
        public ScheduleAppointment Appointment { get; }
        public AppointmentChange PropertyChanged { get; }
    }
    public delegate void AppointmentEventHandler(object sender, AppointmentEventArgs e);
    public delegate void AppointmentCancelEventHandler(object sender, AppointmentCancelEventArgs e);
    public delegate void AddAppointmentEventHandler(object sender, AddAppointmentEventArgs e);
    public delegate void AppointmentChangeEventHandler(object sender, AppointmentChangeEventArgs e);

    /// <summary>
    /// The Janus control draws its own time grid and is not a ListView. This one inherits ListView,
    /// so ListView members such as Items, SelectedItems and Columns are open to callers. The
    /// ListView's own View is reached only through base.View, since the View property below hides
    /// it.
    /// </summary>
    public class Schedule : ListView, ISupportInitialize
    {
        DateTime _date = DateTime.Today;
        ScheduleView _view = ScheduleView.Day;
        bool _showing;

        public Schedule()
        {
            View = ScheduleView.Day;
            base.View = System.Windows.Forms.View.Details;
            FullRowSelect = true;
            HideSelection = false;
            Columns.Add("Start", 120);
            Columns.Add("End", 120);
            Columns.Add("Subject", 200);
            Columns.Add("Owner", 100);
            Appointments = new ScheduleAppointmentCollection(this);
            Owners.Changed = ShowAppointments;
        }

        public ScheduleAppointmentCollection Appointments { get; }
        public ScheduleAppointmentOwnerCollection Owners { get; } = new ScheduleAppointmentOwnerCollection();
        ScheduleAppointmentOwner _currentOwner;
        bool _multiOwner;
        /// <summary>Without MultiOwner, only the current owner's appointments are listed (all when none is current).</summary>
        public ScheduleAppointmentOwner CurrentOwner { get => _currentOwner; set { _currentOwner = value; ShowAppointments(); CurrentOwnerChanged?.Invoke(this, EventArgs.Empty); } }
        public bool MultiOwner { get => _multiOwner; set { _multiOwner = value; ShowAppointments(); } }
        public int DayStartHour { get; set; }
        public int DayEndHour { get; set; } = 24;
        public int Weeks { get; set; } = 5;
        public DateRange DateRange { get { Range(out var first, out var end); return new DateRange(first, end.AddDays(-1)); } }
        /// <summary>Moves the view back or forward by the days it shows.</summary>
        public void MovePrevious() { Range(out var first, out var end); Date = _date - (end - first); Scroll?.Invoke(this, EventArgs.Empty); }
        public void MoveNext() { Range(out var first, out var end); Date = _date + (end - first); Scroll?.Invoke(this, EventArgs.Empty); }
        public ImageList ImageList { get => SmallImageList; set => SmallImageList = value; }
        /// <summary>
        /// From FirstVisibleTime down to AllowEdit, all but AddNewMode and AllowDelete are only
        /// stored here, and nothing in this class reads them. The Janus control draws and edits by
        /// these settings: where it scrolls to, working hours, how times are shown, its look,
        /// dragging and in-place editing.
        /// </summary>
        public TimeSpan FirstVisibleTime { get; set; }
        public TimeSpan WorkStartTime { get; set; } = TimeSpan.FromHours(8);
        public TimeSpan WorkEndTime { get; set; } = TimeSpan.FromHours(17);
        public bool ShowTimeAsClocks { get; set; }
        public TimeFormat TimeFormat { get; set; }
        public VisualStyle VisualStyle { get; set; }
        public AllowAppointmentDrag AllowAppointmentDrag { get; set; }
        public AddNewMode AddNewMode { get; set; }
        public bool AllowDelete { get; set; } = true;
        public bool AllowEdit { get; set; } = true;

        public DateTime Date { get => _date; set { _date = value.Date; ShowAppointments(); } }
        public new ScheduleView View { get => _view; set { _view = value; ShowAppointments(); ViewChanged?.Invoke(this, EventArgs.Empty); } }

        public List<ScheduleAppointment> SelectedAppointments =>
            SelectedItems.Cast<ListViewItem>().Select(i => i.Tag).OfType<ScheduleAppointment>().ToList();
        /// <summary>The selected time spans' lines.</summary>
        List<ListViewItem> SelectedSpans => SelectedItems.Cast<ListViewItem>().Where(i => i.Tag is DateRange).ToList();

        public event EventHandler CurrentOwnerChanged;
        public event EventHandler ViewChanged;
        public event EventHandler Scroll;

        public event AppointmentEventHandler AppointmentAdded;
        public event AppointmentEventHandler AppointmentDoubleClick;
        public event AddAppointmentEventHandler AddingAppointment;
        public event AppointmentCancelEventHandler RemovingAppointment;
        public event AppointmentChangeEventHandler AppointmentChanged;
        public event EventHandler SelectedAppointmentsChanged;

        internal void OnAddingAppointment(AddAppointmentEventArgs e) => AddingAppointment?.Invoke(this, e);
        internal void OnRemovingAppointment(AppointmentCancelEventArgs e) => RemovingAppointment?.Invoke(this, e);
        internal void OnAppointmentAdded(ScheduleAppointment a) { ShowAppointments(); AppointmentAdded?.Invoke(this, new AppointmentEventArgs(a)); }
        internal void OnAppointmentChanged(ScheduleAppointment a, AppointmentChange change) { ShowAppointments(); AppointmentChanged?.Invoke(this, new AppointmentChangeEventArgs(a, change)); }

        /// <summary>The first and the day after the last day the view shows.</summary>
        void Range(out DateTime first, out DateTime end)
        {
            switch (_view)
            {
                case ScheduleView.WorkWeek: first = _date.AddDays(-(((int)_date.DayOfWeek + 6) % 7)); end = first.AddDays(5); break;
                case ScheduleView.Week: first = _date.AddDays(-(((int)_date.DayOfWeek + 6) % 7)); end = first.AddDays(7); break;
                case ScheduleView.Month:
                    first = new DateTime(_date.Year, _date.Month, 1);
                    first = first.AddDays(-(((int)first.DayOfWeek + 6) % 7));
                    end = first.AddDays(7 * Weeks);
                    break;
                default: first = _date; end = _date.AddDays(1); break;
            }
        }

        internal void ShowAppointments()
        {
            if (Appointments == null) return;
            Range(out var first, out var end);
            _showing = true;
            BeginUpdate();
            Items.Clear();
            var items = new List<ListViewItem>();
            for (var day = first; day < end; day = day.AddDays(1))
                foreach (var span in _view == ScheduleView.Month ? new[] { new DateRange(day, day.AddDays(1)) }
                    : Enumerable.Range(DayStartHour, Math.Max(0, DayEndHour - DayStartHour)).Select(h => new DateRange(day.AddHours(h), day.AddHours(h + 1))))
                    items.Add(new ListViewItem(new[] { span.Start.ToString("g"), span.End.ToString("g"), "", "" }) { Tag = span });
            foreach (ScheduleAppointment a in Appointments)
            {
                if (a.EndTime < first || a.StartTime >= end) continue;
                if (!_multiOwner && _currentOwner != null && Convert.ToString(a.Owner) != Convert.ToString(_currentOwner.Value)) continue;
                var owner = a.Owner == null ? null : Owners[a.Owner];
                var item = new ListViewItem(new[] { a.StartTime.ToString("g"), a.EndTime.ToString("g"), a.Text, owner?.Text ?? "" }) { Tag = a };
                if (a.FormatStyle.FontBold == TriState.True) item.Font = new Font(Font, FontStyle.Bold);
                items.Add(item);
            }
            Items.AddRange(items.OrderBy(i => i.Tag is DateRange ? ((DateRange)i.Tag).Start : ((ScheduleAppointment)i.Tag).StartTime).ThenBy(i => i.Tag is ScheduleAppointment).ToArray());
            EndUpdate();
            _showing = false;
        }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            if (!_showing) SelectedAppointmentsChanged?.Invoke(this, EventArgs.Empty);
        }

        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            if (SelectedAppointments.Count > 0) AppointmentDoubleClick?.Invoke(this, new AppointmentEventArgs(SelectedAppointments[0]));
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            // A key typed on a selected span is the new appointment's text, not a search for a line.
            e.Handled = AddNewMode == AddNewMode.AddWhileTyping && SelectedSpans.Count > 0;
            base.OnKeyDown(e);
            if (e.KeyCode == Keys.Delete && AllowDelete)
                foreach (var a in SelectedAppointments) Appointments.Remove(a);
        }

        TextBox _typing;

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            var spans = SelectedSpans;
            if (AddNewMode != AddNewMode.AddWhileTyping || spans.Count == 0 || char.IsControl(e.KeyChar) || _typing != null) return;
            var ranges = spans.Select(i => (DateRange)i.Tag).ToList();
            _typing = new TextBox { Text = e.KeyChar.ToString(), Bounds = spans[0].SubItems[2].Bounds, Tag = new DateRange(ranges.Min(r => r.Start), ranges.Max(r => r.End)) };
            _typing.KeyDown += (sender, k) => { if (k.KeyCode == Keys.Enter || k.KeyCode == Keys.Escape) EndTyping(k.KeyCode == Keys.Enter); };
            _typing.LostFocus += (sender, k) => EndTyping(true);
            Controls.Add(_typing);
            _typing.BringToFront();
            _typing.Focus();
            _typing.SelectionStart = 1;
            e.Handled = true;
        }

        /// <summary>Ends the appointment typed in: adds it over its span and the current owner, or drops it.</summary>
        void EndTyping(bool add)
        {
            var typing = _typing;
            if (typing == null) return;
            _typing = null;
            Controls.Remove(typing);
            Focus();
            var span = (DateRange)typing.Tag;
            if (add && typing.Text != "") Appointments.Add(new ScheduleAppointment(span.Start, span.End) { Text = typing.Text, Owner = _currentOwner?.Value });
            typing.Dispose();
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>Prints the appointments of the schedule's view, one line each.</summary>
    public class SchedulePrintDocument : System.Drawing.Printing.PrintDocument
    {
        public Schedule Schedule { get; set; }
        public Font DayFont { get; set; }
        public Font WeekFont { get; set; }
        public Font MonthFont { get; set; }
        public Font HeaderFont { get; set; }
        public Font FooterFont { get; set; }
        public string FooterRight { get; set; }

        /// <summary>
        /// Prints a single page of plain text lines, one for each appointment the schedule lists at
        /// the time. It uses DayFont whatever the view and never reads WeekFont, MonthFont or
        /// HeaderFont, whereas the Janus document draws the calendar layout itself. HasMorePages is
        /// never set, so lines below the page's end are lost.
        /// </summary>
        protected override void OnPrintPage(System.Drawing.Printing.PrintPageEventArgs e)
        {
            base.OnPrintPage(e);
            var font = DayFont ?? SystemFonts.DefaultFont;
            float y = e.MarginBounds.Top;
            if (Schedule != null)
                foreach (ListViewItem item in Schedule.Items.Cast<ListViewItem>().Where(i => i.Tag is ScheduleAppointment))
                {
                    e.Graphics.DrawString(string.Join("  ", item.SubItems.Cast<ListViewItem.ListViewSubItem>().Select(s => s.Text)), font, Brushes.Black, e.MarginBounds.Left, y);
                    y += font.GetHeight(e.Graphics);
                }
            if (FooterRight != null) e.Graphics.DrawString(FooterRight, FooterFont ?? font, Brushes.Black, e.MarginBounds.Right - 100, e.MarginBounds.Bottom);
        }
    }
}
