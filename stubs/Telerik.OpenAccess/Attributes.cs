// Stand-in for the attributes of the commercial object-relational mapper, which can't be had:
// they mark the persistent classes and tie each property to its field.
using System;

namespace Telerik.OpenAccess
{
    /// <summary>
    /// Marks a class whose objects the mapper reads; IdentityField names the field that keys them.
    /// </summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class PersistentAttribute : Attribute
    {
        public string IdentityField { get; set; }
    }

    /// <summary>
    /// Names the field that a property stands for. Columns fill fields by their names, so nothing
    /// here reads the alias.
    /// </summary>
    [AttributeUsage(AttributeTargets.Property)]
    public class FieldAliasAttribute : Attribute
    {
        public FieldAliasAttribute(string fieldName)
        {
        }
    }
}
