// Stand-in for the commercial object-relational mapper's object scope, which can't be had: it
// understands the one OQL form that the site writes, SELECT * FROM <Class>Extent.
using System;
using System.Linq;
using System.Reflection;
using System.Text.RegularExpressions;

namespace Telerik.OpenAccess
{
    public interface IObjectScope
    {
        OqlQuery GetOqlQuery(string oql);
    }

    internal class ObjectScope : IObjectScope
    {
        private static readonly Regex ExtentQuery = new Regex(@"^\s*SELECT\s+\*\s+FROM\s+(\w+)Extent\s*$", RegexOptions.IgnoreCase);
        private readonly Database database;

        internal ObjectScope(Database database)
        {
            this.database = database;
        }

        public OqlQuery GetOqlQuery(string oql)
        {
            Match match = ExtentQuery.Match(oql);
            if (!match.Success)
            {
                throw new NotSupportedException("Only SELECT * FROM <Class>Extent is understood, not: " + oql);
            }
            return new OqlQuery(this.database, FindPersistentClass(match.Groups[1].Value));
        }

        /// <summary>
        /// The persistent classes live in the loaded assemblies that refer to this one.
        /// </summary>
        private static Type FindPersistentClass(string name)
        {
            string mapper = typeof(PersistentAttribute).Assembly.GetName().Name;
            Type persistentClass = AppDomain.CurrentDomain.GetAssemblies()
                .Where(assembly => assembly.GetReferencedAssemblies().Any(reference => reference.Name == mapper))
                .SelectMany(assembly => assembly.GetTypes())
                .FirstOrDefault(type => type.Name == name && type.IsDefined(typeof(PersistentAttribute), false));
            if (persistentClass == null)
            {
                throw new ArgumentException("No persistent class is named " + name + ".");
            }
            return persistentClass;
        }
    }
}
