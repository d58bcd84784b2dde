namespace west.tax
{
    /// <summary>
    /// Whether a child counts for a credit: by the credit's own rules (age), always or never.
    /// </summary>
    public enum CreditQualificationMode
    {
        ByRules,
        AlwaysQualified,
        AlwaysDisqualified
    }
}
