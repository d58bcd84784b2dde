namespace west.util
{
    /// <summary>
    /// How often an amount recurs.
    /// </summary>
    public enum TimePeriod
    {
        Weekly,
        Bi_weekly,
        Semi_monthly,
        Monthly,
        Bi_monthly,
        Quarterly,
        Semi_annual,
        Yearly
    }
}
