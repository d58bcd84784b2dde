using System;
using System.Reflection;

namespace west.xml.toolkit
{
    /// <summary>
    /// Marks a class or property that the case writer writes; with Recurse the writer descends into
    /// the object or list instead of writing its text form.
    /// </summary>
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Property)]
    public class DMSerializationAttribute : Attribute
    {
        public bool Recurse { get; set; }

        internal static DMSerializationAttribute Of(MemberInfo member)
        {
            return (DMSerializationAttribute)GetCustomAttribute(member, typeof(DMSerializationAttribute));
        }

        internal static bool Recurses(MemberInfo member)
        {
            var mark = Of(member);
            return mark != null && mark.Recurse;
        }
    }
}
