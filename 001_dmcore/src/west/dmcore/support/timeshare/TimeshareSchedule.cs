using System;
using System.Collections.Generic;
using System.Linq;

namespace west.support.timeshare
{
    /// <summary>
    /// Visiting time over a year that starts on StartDate, kept as hours per calendar day.
    /// </summary>
    public class TimeshareSchedule
    {
        public TimeshareSchedule()
        {
            StartDate = DateTime.Today;
            DailyTime = new Dictionary<DateTime, decimal>();
        }

        public DateTime StartDate { get; set; }

        /// <summary>The last day of the schedule, a year less a day after StartDate.</summary>
        public DateTime EndDate
        {
            get { return StartDate.AddYears(1).AddDays(-1); }
        }

        /// <summary>Hours recorded for each calendar day given, days with no time included.</summary>
        public Dictionary<DateTime, decimal> DailyTime { get; private set; }

        private IEnumerable<decimal> VisitDays
        {
            get
            {
                return DailyTime.Where(d => d.Key >= StartDate.Date && d.Key <= EndDate.Date && d.Value > 0).Select(d => d.Value);
            }
        }

        /// <summary>Days inside the schedule that have time.</summary>
        public int UniqueDays
        {
            get { return VisitDays.Count(); }
        }

        public decimal TotalVisitHours
        {
            get { return VisitDays.Sum(); }
        }

        /// <summary>Share of the schedule's hours, EndDate counted whole, spent visiting.</summary>
        public decimal TotalVisitTime
        {
            get { return TotalVisitHours / (decimal)(EndDate.AddDays(1) - StartDate).TotalHours; }
        }

        public void AddAppointment(TimeshareAppointment appointment)
        {
            decimal hours;
            DailyTime.TryGetValue(appointment.Date.Date, out hours);
            DailyTime[appointment.Date.Date] = hours + appointment.Hours;
        }

        public void AddAppointments(IEnumerable<TimeshareAppointment> appointments)
        {
            foreach (var appointment in appointments)
            {
                AddAppointment(appointment);
            }
        }

        /// <summary>Sets the time of each day given to the same hours.</summary>
        public void SetAppointments(IEnumerable<DateTime> dates, decimal hours)
        {
            foreach (var date in dates)
            {
                DailyTime[date.Date] = hours;
            }
        }

        public void SetAppointmentUsingMinutes(DateTime date, decimal minutes)
        {
            SetAppointments(new[] { date }, minutes / 60);
        }

        /// <summary>Gives every day of the date's month the same minutes.</summary>
        public void AddAllDays(DateTime date, decimal minutes)
        {
            var first = new DateTime(date.Year, date.Month, 1);
            SetAppointments(Enumerable.Range(0, DateTime.DaysInMonth(date.Year, date.Month)).Select(i => first.AddDays(i)), minutes / 60);
        }
    }
}
