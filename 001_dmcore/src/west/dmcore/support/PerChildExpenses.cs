using west.xml.toolkit;

namespace west.support
{
    /// <summary>
    /// A partner's annual expenses for one child.
    /// </summary>
    [DMSerialization(Recurse = true)]
    public class PerChildExpenses
    {
        public PerChildExpenses()
        {
        }

        public PerChildExpenses(Child child)
        {
            Child = child;
        }

        [DMSerialization(Recurse = true)]
        public Child Child { get; set; }

        [DMSerialization]
        public decimal ChildCareExpenses { get; set; }

        [DMSerialization]
        public decimal UninsHealthExpenses { get; set; }

        [DMSerialization]
        public decimal TravelExpenses { get; set; }

        /// <summary>The child care credit the user enters; when absent it is computed.</summary>
        [DMSerialization]
        public decimal? ChildCareCredit { get; set; }
    }
}
