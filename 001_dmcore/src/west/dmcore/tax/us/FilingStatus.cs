namespace west.tax.us
{
    /// <summary>
    /// A partner's filing status; with Other the calculation picks Single or Head of household.
    /// </summary>
    public enum FilingStatus
    {
        MarriedFilingJointly,
        Other,
        Single,
        MarriedFilingSeparately,
        HeadOfHousehold
    }
}
