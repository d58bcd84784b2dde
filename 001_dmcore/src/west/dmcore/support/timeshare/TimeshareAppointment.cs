using System;

namespace west.support.timeshare
{
    /// <summary>
    /// Time spent on one visit day.
    /// </summary>
    public class TimeshareAppointment
    {
        public DateTime Date { get; set; }

        public decimal Hours { get; set; }
    }
}
