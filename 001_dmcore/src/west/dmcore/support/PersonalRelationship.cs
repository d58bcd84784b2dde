using west.xml.toolkit;

namespace west.support
{
    /// <summary>
    /// A relationship between a partner and another person.
    /// </summary>
    [DMSerialization(Recurse = true)]
    public class PersonalRelationship
    {
    }
}
