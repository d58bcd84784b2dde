namespace west.tax.us
{
    /// <summary>
    /// A partner's federal filing status.
    /// </summary>
    public enum FilingStatus
    {
        MarriedFilingJointly,
        Other
    }
}
