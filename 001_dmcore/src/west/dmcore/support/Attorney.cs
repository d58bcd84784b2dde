using west.xml.toolkit;

namespace west.support
{
    /// <summary>
    /// The attorney on a support case.
    /// </summary>
    [DMSerialization(Recurse = true)]
    public class Attorney
    {
    }
}
