/*
 * Round-trips case data through XML. Objects are written with CaseXmlWriter into an in-memory
 * stream, the text is read back for inspection, and CaseReader parses the same stream into a new
 * SupportCase. SetUp gives each test a fresh stream, a case whose P1 holds one business income
 * worksheet, and a writer and reader over that stream. Every read therefore depends on where the
 * stream position was last left. RelationshipHolder and qbids are small holders marked for
 * recursive serialization.
 */
using NUnit.Framework;
using System;
using System.Linq;
using System.IO;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;
using System.Xml.Schema;
using System.Xml.Xsl;
using System.Collections;
using System.Xml.XPath;
using west;
using west.support;
using west.tax.us;
using west.xml.toolkit;
using west.util;
using west.tax;

namespace dmcore.Tests
{
	/// <summary>
	/// Wraps one PersonalRelationship so the writer can serialize it outside a full case. The
	/// constructor keeps the property non-null when written.
	/// </summary>
	[DMSerialization(Recurse = true)]
	public class RelationshipHolder
	{
		[DMSerialization]
		public PersonalRelationship PrimaryRelationship { get; set; }

		public RelationshipHolder()
		{
			PrimaryRelationship = new PersonalRelationship();
		}
	}

	[DMSerialization(Recurse = true)]
	public class qbids
	{
		[DMSerialization(Recurse = true)]
		public IList<QualifiedBusinessIncomeDeduction> QbidWorksheets { get; set; }

		/// <summary>
		/// Seeds exactly one named worksheet, so the list is never empty when written.
		/// </summary>
		public qbids()
		{
			this.QbidWorksheets = new List<QualifiedBusinessIncomeDeduction>();
			this.QbidWorksheets.Add(new QualifiedBusinessIncomeDeduction()
			{
				BusinessName = "ABC Towing"
			}
			);
		}

	}

	[TestFixture]
	public class SerializeTestFixture
	{

		private Stream stream;
		private SupportCase supportCase;
		private CaseXmlWriter writer;
		private CaseReader reader;
		private StreamReader streamReader;
		private qbids worksheets;

		[SetUp]
		public void Setup()
		{
			stream = new MemoryStream();

			supportCase = new SupportCase();

			// Exactly one worksheet is added, and DeserializeSupportCaseTest compares this count
			// after the round trip.
			supportCase.P1.QbidWorksheets.Add(new QualifiedBusinessIncomeDeduction()
			{
				TaxableIncome = 500000M,
				QualifiedBusinessIncome = 500000M,
				BusinessName = "ABC Towing",
				IsServiceBusiness = false,
				IsMarried = false
			});

			writer = new CaseXmlWriter(stream);
			reader = new CaseReader();
			worksheets = new qbids();
		}

		[TearDown]
		public void Teardown()
		{
			// Closing ends this test's stream; the next SetUp creates a new one along with a new
			// writer.
			stream.Close();
		}

		private string getXmlString()
		{
			// Reads the whole stream from its start, then rewinds again so that a later
			// reader.Read sees the full document rather than the end position.
			stream.Seek(0, SeekOrigin.Begin);
			var sr = new StreamReader(stream);
			var xml = sr.ReadToEnd();
			stream.Seek(0, SeekOrigin.Begin);
			return xml;
		}

		private void printXmlString() { Console.WriteLine(getXmlString()); }

		private void writeObject(object o)
		{
			writer.writeObject(o);
			// Flushing moves buffered output into the stream before getXmlString reads it.
			writer.Flush();
		}

		private SupportCase readCase()
		{
			// Rewinds first, so the read starts at the top of what was written.
			stream.Seek(0, SeekOrigin.Begin);
			return reader.Read(stream);
		}

		private void writeCase()
		{
			writer.WriteCase(supportCase);
		}

		[Test]
		public void SerializeQbidTest()
		{
			var firstWorksheet = supportCase.P1.QbidWorksheets.First();
			writeObject(firstWorksheet);
			Assert.IsNotEmpty(getXmlString());
			printXmlString();
		}

		[Test]
		public void SerializeQbidListTest()
		{

			writeObject(worksheets);
			Assert.IsNotEmpty(getXmlString());
			printXmlString();
		}

		[Test]
		public void SerializeAttorneyTest()
		{
			writeObject(supportCase.Attorney);
			Assert.IsNotEmpty(getXmlString());
		}

		[Test]
		public void SerializeSupportCaseTest()
		{
			writer.WriteCase(supportCase);
			Assert.IsNotEmpty(getXmlString());
			printXmlString();
		}

		[Test]
		public void DeserializeSupportCaseTest()
		{
			writer.WriteCase(supportCase);
			printXmlString();
			// Read is called here without its own seek. It relies on printXmlString having left
			// the stream at its start.
			var deserializedCase = reader.Read(stream);
			Assert.AreEqual(supportCase.P1.QbidWorksheets.Count, deserializedCase.P1.QbidWorksheets.Count);
		}

		[Test]
		public void SerializePersonalRelationshipTest()
		{
			writer.writeObject(new RelationshipHolder());
		}

		[Test]
		public void SerializeUserQbidTest()
		{
			decimal qbid = 5000M;
			// Replaces the case built in SetUp. writeCase reads this field, so this new case is
			// the one written.
			supportCase = new SupportCase();
			supportCase.P1.QualifiedBusinessIncomeDeduction = qbid;
			this.writeCase();
			var readCase = this.readCase();
			this.printXmlString();
			Assert.AreEqual(qbid, readCase.P1.QualifiedBusinessIncomeDeduction);
		}

		[Test]
		[TestCase("Weekly")]
		[TestCase("Bi-weekly")]
		[TestCase("Semi-monthly")]
		[TestCase("Bi-monthly")]
		[TestCase("Quarterly")]
		[TestCase("Semi-annual")]
		[TestCase("Monthly")]
		[TestCase("Yearly")]
		public void SerializeReportPeriodTest(string timePeriod)
		{
			supportCase = new SupportCase();

			supportCase.VariationReportSettings.ReportPeriod = GetTimePeriod(timePeriod);
			this.writeCase();
			var readCase = this.readCase();
			this.printXmlString();
			Assert.AreEqual(supportCase.VariationReportSettings.ReportPeriod,
				readCase.VariationReportSettings.ReportPeriod);
		}


		[Test]
		public void XmlTk_Test()
		{
			// Exponent notation is accepted: 1.27331e+006 is 1.27331 times one million, which is
			// 1273310.
			var dec = XmlTk.XmlConvert("1.27331e+006", typeof(decimal));

			Assert.AreEqual(1273310M, dec);

			var s = XmlTk.XmlConvert((short)16);
			Assert.AreEqual("16", s);
		}

		private TimePeriod GetTimePeriod(string timePeriod)
		{
			// Any unmatched text falls to Yearly, and "Yearly" itself is mapped the same way.
			switch (timePeriod)
			{
				case "Weekly":
					return TimePeriod.Weekly;
				case "Bi-weekly":
					return TimePeriod.Bi_weekly;
				case "Semi-monthly":
					return TimePeriod.Semi_monthly;
				case "Bi-monthly":
					return TimePeriod.Bi_monthly;
				case "Quarterly":
					return TimePeriod.Quarterly;
				case "Semi-annual":
					return TimePeriod.Semi_annual;
				case "Monthly":
					return TimePeriod.Monthly;
				default:
					return TimePeriod.Yearly;
			}
		}
	}
}
