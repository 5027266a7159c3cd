// Stand-in for the vendor assembly Infragistics.Win.UltraWinSchedule: calendar data (appointments,
// selected dates) and its views over MonthCalendar, ListBox and DateTimePicker.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinSchedule
{
    public class Appointment
    {
        public Appointment() { }
        public Appointment(DateTime start, DateTime end) { StartDateTime = start; EndDateTime = end; }
        public DateTime StartDateTime { get; set; }
        public DateTime EndDateTime { get; set; }
        public string Subject { get; set; }
        public string Description { get; set; }
        public string Location { get; set; }
        public bool AllDayEvent { get; set; }
        public bool Locked { get; set; }
        public object Tag { get; set; }
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public override string ToString() => AllDayEvent ? Subject : StartDateTime.ToShortTimeString() + "-" + EndDateTime.ToShortTimeString() + "  " + Subject;
    }

    public class AppointmentsCollection : IEnumerable<Appointment>, IEnumerable
    {
        readonly List<Appointment> _list = new List<Appointment>();
        internal event EventHandler Changed;
        public int Count => _list.Count;
        public Appointment this[int index] => _list[index];
        public Appointment Add(Appointment a) { _list.Add(a); Changed?.Invoke(this, EventArgs.Empty); return a; }
        public Appointment Add(DateTime date, string subject) => Add(new Appointment(date.Date, date.Date.AddDays(1)) { Subject = subject, AllDayEvent = true });
        public Appointment Add(DateTime start, DateTime end, string subject) => Add(new Appointment(start, end) { Subject = subject });
        public void Remove(Appointment a) { _list.Remove(a); Changed?.Invoke(this, EventArgs.Empty); }
        public void Clear() { _list.Clear(); Changed?.Invoke(this, EventArgs.Empty); }
        public IEnumerator<Appointment> GetEnumerator() => _list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _list.GetEnumerator();
    }

    public class DateRange
    {
        public DateRange(DateTime start, DateTime end) { StartDate = start.Date; EndDate = end.Date; }
        public DateTime StartDate { get; }
        public DateTime EndDate { get; }
    }

    public class SelectedDateRanges : IEnumerable<DateRange>, IEnumerable
    {
        readonly List<DateRange> _list = new List<DateRange>();
        internal event EventHandler Changed;
        public int Count => _list.Count;
        public DateRange this[int index] => _list[index];
        public DateRange Add(DateTime date) => Add(date, date);
        public DateRange Add(DateTime start, DateTime end) { var r = new DateRange(start, end); _list.Add(r); Changed?.Invoke(this, EventArgs.Empty); return r; }
        public void Clear() { _list.Clear(); Changed?.Invoke(this, EventArgs.Empty); }
        internal void Set(DateTime start, DateTime end) { _list.Clear(); _list.Add(new DateRange(start, end)); Changed?.Invoke(this, EventArgs.Empty); }
        public IEnumerator<DateRange> GetEnumerator() => _list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _list.GetEnumerator();
    }

    public class Day
    {
        internal Day(UltraCalendarInfo info, DateTime date) { Info = info; Date = date.Date; }
        internal UltraCalendarInfo Info { get; }
        public DateTime Date { get; }
        public List<Appointment> Appointments => Info.Appointments.Where(a => a.StartDateTime.Date <= Date && a.EndDateTime > Date || a.StartDateTime.Date == Date).ToList();
        public override string ToString() => Date.ToShortDateString();
    }

    public class DataBindingsForAppointments { public Control BindingContextControl { get; set; } public object DataSource { get; set; } }

    /// <summary>The dates, appointments and selection that the calendar views show.</summary>
    public class UltraCalendarInfo : Component
    {
        Day _active;
        public UltraCalendarInfo() { SelectedDateRanges.Changed += (s, e) => { AfterSelectedDateRangeChange?.Invoke(this, EventArgs.Empty); Changed?.Invoke(this, EventArgs.Empty); }; Appointments.Changed += (s, e) => Changed?.Invoke(this, EventArgs.Empty); }
        public UltraCalendarInfo(IContainer container) : this() { container?.Add(this); }
        public AppointmentsCollection Appointments { get; } = new AppointmentsCollection();
        public SelectedDateRanges SelectedDateRanges { get; } = new SelectedDateRanges();
        public List<Appointment> SelectedAppointments { get; } = new List<Appointment>();
        public DateTime MinDate { get; set; } = new DateTime(1900, 1, 1);
        public DateTime MaxDate { get; set; } = new DateTime(2100, 12, 31);
        public SelectType SelectTypeDay { get; set; }
        public SelectType SelectTypeActivity { get; set; }
        public bool AppointmentActionsEnabled { get; set; }
        public bool AllowAllDayEvents { get; set; }
        public DataBindingsForAppointments DataBindingsForAppointments { get; } = new DataBindingsForAppointments();
        public DataBindingsForAppointments DataBindingsForOwners { get; } = new DataBindingsForAppointments();
        public event EventHandler AfterSelectedDateRangeChange;
        public event EventHandler AfterActiveDayChanged;
        internal event EventHandler Changed;
        /// <summary>
        /// The create argument is ignored and every call builds a new Day, so two calls for one
        /// date give two different objects; the library keeps one Day per date and can give null
        /// when create is false and that day was never made.
        /// </summary>
        public Day GetDay(DateTime date, bool create) => new Day(this, date);
        public Day ActiveDay { get => _active; set { _active = value; AfterActiveDayChanged?.Invoke(this, EventArgs.Empty); Changed?.Invoke(this, EventArgs.Empty); } }
        public Day ActivateDay(DateTime date) { ActiveDay = GetDay(date, true); return ActiveDay; }
    }

    public class UltraCalendarLook : Component
    {
        public UltraCalendarLook() { }
        public UltraCalendarLook(IContainer container) { container?.Add(this); }
        public ViewStyle ViewStyle { get; set; }
        public AppearanceBase ActiveDayAppearance { get; set; } = new Appearance();
        public AppearanceBase SelectedDayAppearance { get; set; } = new Appearance();
        public AppearanceBase DayWithActivityAppearance { get; set; } = new Appearance();
        public AppearanceBase AppointmentAppearance { get; set; } = new Appearance();
        public AppearanceBase AlternateMonthAppearance { get; set; } = new Appearance();
    }

    /// <summary>Base of the views: follows its calendar info and redraws when it changes.</summary>
    public class UltraScheduleControlBase : UltraControlBase
    {
        UltraCalendarInfo _info;
        public UltraCalendarInfo CalendarInfo { get => _info; set { if (_info != null) _info.Changed -= InfoChanged; _info = value; if (value != null) value.Changed += InfoChanged; Reload(); } }
        public UltraCalendarLook CalendarLook { get; set; }
        void InfoChanged(object sender, EventArgs e) => Reload();
        internal virtual void Reload() { }
    }

    /// <summary>Months of the calendar; days with appointments are bold, a click selects the day.</summary>
    public class UltraMonthViewMulti : UltraScheduleControlBase
    {
        internal readonly MonthCalendar Calendar = new MonthCalendar { Dock = DockStyle.Fill, MaxSelectionCount = 1 };
        bool _loading;
        public UltraMonthViewMulti()
        {
            Controls.Add(Calendar);
            Calendar.DateSelected += (s, e) => { if (!_loading && CalendarInfo != null) CalendarInfo.SelectedDateRanges.Set(e.Start, e.End); };
        }
        public Size MonthDimensions { get => Calendar.CalendarDimensions; set => Calendar.CalendarDimensions = value; }
        /// <summary>
        /// Stored only: the view draws the same whatever its value, where the library shows or
        /// hides the days of the months before and after by it.
        /// </summary>
        public bool TrailingDaysVisible { get; set; }
        internal override void Reload()
        {
            var info = CalendarInfo;
            if (info == null) return;
            _loading = true;
            try
            {
                Calendar.BoldedDates = info.Appointments.Select(a => a.StartDateTime.Date).Distinct().ToArray();
                if (info.ActiveDay != null && info.ActiveDay.Date >= Calendar.MinDate && info.ActiveDay.Date <= Calendar.MaxDate) Calendar.SetDate(info.ActiveDay.Date);
                if (info.SelectedDateRanges.Count > 0) Calendar.SetSelectionRange(info.SelectedDateRanges[0].StartDate, info.SelectedDateRanges[0].EndDate);
            }
            catch (ArgumentException) { }
            finally { _loading = false; }
        }
    }

    public class UltraMonthViewSingle : UltraMonthViewMulti
    {
        public UltraMonthViewSingle() { MonthDimensions = new Size(1, 1); }
        public DefaultableBoolean ShowClickToAddIndicator { get; set; }
        public bool AutoAppointmentDialog { get; set; }
    }

    public class AppointmentsEventArgs : EventArgs { }
    public class CancelableAppointmentsEventArgs : CancelEventArgs { }
    public class BeforeAppointmentsDeletedEventArgs : CancelEventArgs { public bool DisplayPromptMsg { get; set; } = true; }
    public class BeforeAppointmentResizedEventArgs : CancelEventArgs { public Appointment Appointment { get; internal set; } }
    public delegate void CancelableAppointmentsEventHandler(object sender, CancelableAppointmentsEventArgs e);
    public delegate void BeforeAppointmentsDeletedEventHandler(object sender, BeforeAppointmentsDeletedEventArgs e);
    public delegate void BeforeAppointmentResizedEventHandler(object sender, BeforeAppointmentResizedEventArgs e);

    /// <summary>The appointments of the active day, one a line; the chosen one is the selected appointment.</summary>
    public class UltraDayView : UltraScheduleControlBase
    {
        readonly ListBox _list = new ListBox { Dock = DockStyle.Fill, IntegralHeight = false };
        public UltraDayView()
        {
            Controls.Add(_list);
            _list.SelectedIndexChanged += (s, e) => { if (CalendarInfo == null) return; CalendarInfo.SelectedAppointments.Clear(); if (_list.SelectedItem is Appointment a) CalendarInfo.SelectedAppointments.Add(a); };
            _list.KeyDown += (s, e) =>
            {
                if (e.KeyCode != Keys.Delete || !(_list.SelectedItem is Appointment a) || CalendarInfo == null) return;
                var c = new BeforeAppointmentsDeletedEventArgs();
                BeforeAppointmentsDeleted?.Invoke(this, c);
                // No prompt is shown whatever DisplayPromptMsg says, and the appointment goes
                // unless a handler cancels; the library asks the user to confirm first while
                // DisplayPromptMsg is true.
                if (!c.Cancel) CalendarInfo.Appointments.Remove(a);
            };
        }
        public event BeforeAppointmentsDeletedEventHandler BeforeAppointmentsDeleted;
        /// <summary>
        /// BeforeAppointmentsMoved and BeforeAppointmentResized are never raised, since this list
        /// cannot drag or resize an appointment as the library's day view does.
        /// </summary>
        public event CancelableAppointmentsEventHandler BeforeAppointmentsMoved;
        public event BeforeAppointmentResizedEventHandler BeforeAppointmentResized;
        public int TimeSlotInterval { get; set; }
        public DefaultableBoolean AllowColumnResizing { get; set; }
        public bool AutoAppointmentDialog { get; set; }
        public DefaultableBoolean ShowClickToAddIndicator { get; set; }
        internal override void Reload()
        {
            _list.Items.Clear();
            var info = CalendarInfo;
            if (info == null) return;
            var day = info.ActiveDay?.Date ?? (info.SelectedDateRanges.Count > 0 ? info.SelectedDateRanges[0].StartDate : DateTime.Today);
            foreach (var a in info.Appointments.Where(a => a.StartDateTime.Date == day).OrderBy(a => a.StartDateTime)) _list.Items.Add(a);
        }
    }
}

namespace Infragistics.Win.UltraWinSchedule.CalendarCombo
{
    public class DateButton
    {
        public string Caption { get; set; }
        public DateButtonType Type { get; set; }
    }
    public enum DateButtonType { Today, None, Custom }
}

namespace Infragistics.Win.UltraWinSchedule
{
    /// <summary>A date box with a drop-down calendar.</summary>
    public class UltraCalendarCombo : DateTimePicker, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        public UltraCalendarCombo() { Format = DateTimePickerFormat.Short; }
        public List<CalendarCombo.DateButton> DateButtons { get; } = new List<CalendarCombo.DateButton>();
        public UltraCalendarInfo CalendarInfo { get; set; }
        public UltraCalendarLook CalendarLook { get; set; }
        public int NonAutoSizeHeight { get; set; }
        public AppearanceBase Appearance { get; set; } = new Appearance();
        /// <summary>
        /// Null and DBNull leave the date as it was and the getter never gives null, so AllowNull
        /// and NullDateLabel change nothing; the library's combo can hold null and then shows
        /// NullDateLabel.
        /// </summary>
        public new object Value { get => base.Value; set { if (value is DateTime d) base.Value = d; else if (value != null && value != DBNull.Value) base.Value = Convert.ToDateTime(value); } }
        public string NullDateLabel { get; set; }
        public bool AllowNull { get; set; }
    }
}
