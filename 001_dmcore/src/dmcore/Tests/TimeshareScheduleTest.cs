/*
 * Tests for `TimeshareSchedule`, which records visit hours per date between `StartDate` and
 * `EndDate` and reports distinct days, total hours and the share of the period spent visiting.
 * Each test builds its own schedule, adds appointments through one of the entry points (single,
 * list, date list, minutes or whole month), then asserts on the totals.
 */
namespace dmcore.Tests
{
   using System;
   using System.Collections.Generic;

   using NUnit.Framework;

   using west.support.timeshare;

   [TestFixture]
   public class TimeshareScheduleTest
   {
      private TestContext testContextInstance;

      public TestContext TestContext { get { return this.testContextInstance; } set { this.testContextInstance = value; } }

      [Test]
      public void UniqueDaysTest()
      {
         var schedule = new TimeshareSchedule();
         schedule.AddAppointment(new TimeshareAppointment{Hours = 8, Date = schedule.StartDate});

         int expected = 1;
         int actual = schedule.UniqueDays;
         Assert.AreEqual(expected, actual);
      }

      [Test]
      public void TotalVisitTimeTest()
      {
         var schedule = new TimeshareSchedule();
         decimal hours = 24;
         // The period runs from `StartDate` through the whole of `EndDate`, hence the extra day;
         // for a 365-day span that is 8760 hours, so one 24-hour visit is expected to give
         // 24/8760.
         decimal totalHours = (decimal)(schedule.EndDate.AddDays(1) - schedule.StartDate).TotalHours;

         decimal expected = hours / totalHours;

         schedule.AddAppointment(new TimeshareAppointment{Date = schedule.StartDate, Hours = hours});
         decimal actual = schedule.TotalVisitTime;

         // Decimal equality is exact, so `TotalVisitTime` has to produce the same quotient as this
         // division.
         Assert.AreEqual(expected, actual, "TotalVisitTime not correct.");
      }

      [Test]
      public void SetAppointmentUsingMinutesTest()
      {
         var schedule = new TimeshareSchedule();
         var start = schedule.StartDate;
         decimal minutes = 1440;

         schedule.SetAppointmentUsingMinutes(start, minutes);

         // 24 hours in a day
         Assert.AreEqual(schedule.TotalVisitHours, 24);
      }

      [Test]
      public void SetAppointmentsTest()
      {
         var schedule = new TimeshareSchedule();
         // `DateTime.Now` carries the time of day; the test only checks that some daily entry was
         // recorded.
         var list = new List<DateTime>{DateTime.Now};
         decimal hours = 8;
         
         schedule.SetAppointments(list, hours);

         Assert.IsTrue(schedule.DailyTime.Count > 0);
      }

      [Test]
      public void AddAppointmentsTest()
      {
         var schedule = new TimeshareSchedule();
         // A default-constructed appointment is enough to make `DailyTime` non-empty.
         var list = new List<TimeshareAppointment>{new TimeshareAppointment()};
         schedule.AddAppointments(list);

         Assert.IsTrue(schedule.DailyTime.Count > 0);
      }


      [Test]
      public void AddAppointmentTest()
      {
         var schedule = new TimeshareSchedule();
         // `.Date` strips the time, so the appointment falls at midnight of today for exactly one
         // day of 24 hours.
         var ap = new TimeshareAppointment{Hours = 24, Date = DateTime.Now.Date};
         schedule.AddAppointment(ap);


         Assert.AreEqual(1, schedule.UniqueDays);
         Assert.AreEqual(24, schedule.TotalVisitHours);
      }

      [Test]
      public void AddAllDaysTest()
      {
         var schedule = new TimeshareSchedule();
         // `StartDate` moves to the first of the current month so that every day of this month
         // falls inside the schedule.
         schedule.StartDate = new DateTime(DateTime.Now.Year, DateTime.Now.Month, 1);
         var date = DateTime.Now;
         var daysInMonth = DateTime.DaysInMonth(date.Year, date.Month);
         var minutes = 1;
         // One minute per day is expected to count each day of the month once, for example 30
         // unique days in a 30-day month; the expected value depends on the month in which the
         // test runs.
         schedule.AddAllDays(date, minutes);
         Assert.IsTrue(schedule.UniqueDays == daysInMonth, string.Format("{0} UniqueDays should equal {1} days of {2}", schedule.UniqueDays, daysInMonth, date.Month));
      }

      [Test]
      public void TimeshareScheduleConstructorTest()
      {
         Assert.IsInstanceOf(typeof(TimeshareSchedule), new TimeshareSchedule());
      }
   }
}
