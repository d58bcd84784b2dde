/*
 * Builds one PartnerComposite per partner at construction and passes itself to each, so both read
 * the case, TargetPeriod and the guideline children through this object. Child dictionaries and
 * wrappers are rebuilt on each read. Add and remove calls go straight to the stored case, so later
 * reads show their changes.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using west.support;
using west.util;

namespace west.reports
{
    /// <summary>
    /// A support case as reports and forms see it: its partners, its guideline children and
    /// the partners' stepchildren.
    /// </summary>
    public class SupportCaseComposite
    {
        /// <summary>
        /// SupportCase is assigned before the partner composites are made. P1 and P2 are captured
        /// here, so replacing SupportCase.P1 or P2 afterwards is not reflected in p1 and p2.
        /// </summary>
        public SupportCaseComposite(SupportCase supportCase)
        {
            SupportCase = supportCase;
            p1 = new PartnerComposite(supportCase.P1, this);
            p2 = new PartnerComposite(supportCase.P2, this);
        }

        public SupportCase SupportCase { get; private set; }

        public PartnerComposite p1 { get; private set; }

        public PartnerComposite p2 { get; private set; }

        public IList<PartnerComposite> Partners
        {
            get { return new[] { p1, p2 }; }
        }

        /// <summary>The partners a form offers to choose from.</summary>
        public IList<PartnerComposite> PartnerOptions
        {
            get { return Partners; }
        }

        /// <summary>The period in which the composites show amounts.</summary>
        public TimePeriod TargetPeriod { get; set; } = TimePeriod.Monthly;

        public bool OverwriteKidsWhenIncreasingHsFactor { get; set; }

        /// <summary>
        /// December 31 of the case's Year, the date PerChildExpensesComposite measures a child's
        /// age against for the care credit.
        /// </summary>
        public DateTime LastDayOfTaxYear
        {
            get { return new DateTime(SupportCase.Year, 12, 31); }
        }

        /// <summary>The guideline children; stepchildren are listed under their partner.</summary>
        public IDictionary<Child, ChildComposite> Children
        {
            // A new dictionary of new wrappers on each read, keyed by Child; ToDictionary throws
            // if the same Child is listed twice.
            get { return SupportCase.PrimaryRelationship.Children.ToDictionary(c => c, c => new ChildComposite(c, this)); }
        }

        public Child AddGuidelineChild()
        {
            return SupportCase.PrimaryRelationship.AddChild();
        }

        public void RemoveChild(Child child)
        {
            SupportCase.PrimaryRelationship.Children.Remove(child);
        }

        public Child AddStepChild(PartnerComposite partner)
        {
            return partner.Partner.NewRelationship.AddStepChild();
        }

        /// <summary>
        /// Removes the child from both partners' stepchild lists, so the caller need not know whose
        /// stepchild it is.
        /// </summary>
        public void RemoveStepChild(Child child)
        {
            foreach (var partner in Partners)
            {
                partner.Partner.NewRelationship.StepChildren.Remove(child);
            }
        }

        public bool IsGuidelineChild(ChildComposite child)
        {
            return SupportCase.PrimaryRelationship.Children.Contains(child.Child);
        }

        public bool IsStepChild(ChildComposite child)
        {
            return Partners.Any(p => p.Partner.NewRelationship.StepChildren.Contains(child.Child));
        }

        /// <summary>
        /// Checks both partners' hardship lists, so a child found in either one counts, whether or
        /// not it is a guideline child.
        /// </summary>
        public bool IsHardshipChild(ChildComposite child)
        {
            return Partners.Any(p => p.Partner.HardshipChildren.Contains(child.Child));
        }
    }
}
