using System.Collections.Generic;
using west.tax;
using west.xml.toolkit;

namespace west.support
{
    /// <summary>
    /// A relationship between a partner and another person, with its children and stepchildren.
    /// </summary>
    [DMSerialization(Recurse = true)]
    public class PersonalRelationship
    {
        [DMSerialization(Recurse = true)]
        public IList<Child> Children { get; set; } = new List<Child>();

        [DMSerialization(Recurse = true)]
        public IList<Child> StepChildren { get; set; } = new List<Child>();

        public Child AddChild()
        {
            var child = new Child { Name = "Child " + (Children.Count + 1) };
            Children.Add(child);
            return child;
        }

        /// <summary>Adds a stepchild, who counts for no credit until the user says so.</summary>
        public Child AddStepChild()
        {
            var child = new Child
            {
                Name = "Child S" + (StepChildren.Count + 1),
                EnableChildTaxCredit = CreditQualificationMode.AlwaysDisqualified,
                EnableChildCareCredit = CreditQualificationMode.AlwaysDisqualified,
                EnableEarnedIncomeCredit = CreditQualificationMode.AlwaysDisqualified
            };
            StepChildren.Add(child);
            return child;
        }
    }
}
