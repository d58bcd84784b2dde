using System.Collections.Generic;
using System.Linq;
using west.tax.us;
using west.util;
using west.xml.toolkit;

namespace west.support
{
    /// <summary>
    /// A support case: the two partners and their relationship, the attorney, the tax year and
    /// the report settings.
    /// </summary>
    [DMSerialization(Recurse = true)]
    public class SupportCase
    {
        /// <summary>The latest year whose tax tables the library holds.</summary>
        public const int DefaultYear = 2020;

        public SupportCase() : this(DefaultYear)
        {
        }

        public SupportCase(int year)
        {
            Year = year;
            P1.NewSpouse.Name = P2.NewSpouse.Name = "New spouse";
        }

        [DMSerialization(Recurse = true)]
        public Partner P1 { get; set; } = new Partner();

        [DMSerialization(Recurse = true)]
        public Partner P2 { get; set; } = new Partner();

        [DMSerialization(Recurse = true)]
        public TaxSettings P1Settings { get; set; } = new TaxSettings();

        [DMSerialization(Recurse = true)]
        public TaxSettings P2Settings { get; set; } = new TaxSettings();

        /// <summary>The partners' relationship; its children are the guideline children.</summary>
        [DMSerialization(Recurse = true)]
        public PersonalRelationship PrimaryRelationship { get; set; } = new PersonalRelationship();

        [DMSerialization(Recurse = true)]
        public Attorney Attorney { get; set; } = new Attorney();

        [DMSerialization(Recurse = true)]
        public BonusReportSettings VariationReportSettings { get; set; } = new BonusReportSettings();

        [DMSerialization]
        public int Year { get; set; }

        /// <summary>The period in which reports show amounts.</summary>
        [DMSerialization]
        public TimePeriod DisplayPeriod { get; set; } = TimePeriod.Monthly;

        /// <summary>Whether the partners are registered domestic partners rather than spouses.</summary>
        [DMSerialization]
        public bool IsRdp { get; set; }

        [DMSerialization]
        public bool IncludeChildSupport { get; set; } = true;

        /// <summary>The settings of each guideline child.</summary>
        public IDictionary<Child, IChildSettings> ChildSettings
        {
            get { return PrimaryRelationship.Children.ToDictionary(c => c, c => (IChildSettings)new ChildSettingsOfCase(this, c)); }
        }

        public TaxSettings SettingsOf(Partner partner)
        {
            return partner == P2 ? P2Settings : P1Settings;
        }

        /// <summary>The settings of a child, kept on the child.</summary>
        private class ChildSettingsOfCase : IChildSettings
        {
            private readonly SupportCase supportCase;
            private readonly Child child;

            public ChildSettingsOfCase(SupportCase supportCase, Child child)
            {
                this.supportCase = supportCase;
                this.child = child;
            }

            public Partner Custodian
            {
                get { return child.CustodianIsP2 ? supportCase.P2 : supportCase.P1; }
                set { child.CustodianIsP2 = value == supportCase.P2; }
            }
        }
    }

    public interface IChildSettings
    {
        Partner Custodian { get; set; }
    }
}
