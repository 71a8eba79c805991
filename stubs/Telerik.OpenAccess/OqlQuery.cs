// Stand-in for the commercial object-relational mapper's OQL query and its result, which can't be
// had: it reads the table or view named after the persistent class and makes one object per row.
using System;
using System.Collections.Generic;
using System.Data.Common;
using System.Globalization;
using System.Reflection;

namespace Telerik.OpenAccess
{
    public interface IQueryResult
    {
        List<object> ToList();
    }

    public class OqlQuery
    {
        private readonly Database database;
        private readonly Type persistentClass;

        internal OqlQuery(Database database, Type persistentClass)
        {
            this.database = database;
            this.persistentClass = persistentClass;
        }

        public IQueryResult Execute()
        {
            List<object> objects = new List<object>();
            using (DbConnection connection = this.database.OpenConnection())
            using (DbCommand command = connection.CreateCommand())
            {
                // The name is that of a persistent class found by reflection, so it is a plain word.
                command.CommandText = "SELECT * FROM \"" + this.persistentClass.Name + "\"";
                using (DbDataReader reader = command.ExecuteReader())
                {
                    FieldInfo[] fields = new FieldInfo[reader.FieldCount];
                    for (int column = 0; column < fields.Length; column++)
                    {
                        fields[column] = this.persistentClass.GetField(reader.GetName(column),
                            BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.IgnoreCase);
                    }
                    while (reader.Read())
                    {
                        object persistentObject = Activator.CreateInstance(this.persistentClass);
                        for (int column = 0; column < fields.Length; column++)
                        {
                            Fill(persistentObject, fields[column], reader.GetValue(column));
                        }
                        objects.Add(persistentObject);
                    }
                }
            }
            return new QueryResult(objects);
        }

        /// <summary>
        /// Fields with no column, NULL columns, and reference or list fields are left as they are.
        /// </summary>
        private static void Fill(object persistentObject, FieldInfo field, object value)
        {
            if (field == null || value == DBNull.Value)
            {
                return;
            }
            Type fieldType = Nullable.GetUnderlyingType(field.FieldType) ?? field.FieldType;
            if (fieldType.IsValueType || fieldType == typeof(string))
            {
                field.SetValue(persistentObject, Convert.ChangeType(value, fieldType, CultureInfo.InvariantCulture));
            }
        }
    }

    internal class QueryResult : IQueryResult
    {
        private readonly List<object> objects;

        internal QueryResult(List<object> objects)
        {
            this.objects = objects;
        }

        public List<object> ToList()
        {
            return this.objects;
        }
    }
}
