// Stand-in for the commercial object-relational mapper's Database, which can't be had: it takes a
// connection string and its provider from the configuration and opens object scopes on them.
using System.Configuration;
using System.Data.Common;

namespace Telerik.OpenAccess
{
    public class Database
    {
        private readonly ConnectionStringSettings connection;

        private Database(ConnectionStringSettings connection)
        {
            this.connection = connection;
        }

        /// <summary>
        /// id names a connection string of the configuration; there is no database without one.
        /// </summary>
        public static Database Get(string id)
        {
            ConnectionStringSettings connection = ConfigurationManager.ConnectionStrings[id];
            if (connection == null)
            {
                throw new ConfigurationErrorsException("No connection string is named " + id + ".");
            }
            return new Database(connection);
        }

        public IObjectScope GetObjectScope()
        {
            return new ObjectScope(this);
        }

        internal DbConnection OpenConnection()
        {
            DbConnection dbConnection = DbProviderFactories.GetFactory(this.connection.ProviderName).CreateConnection();
            dbConnection.ConnectionString = this.connection.ConnectionString;
            dbConnection.Open();
            return dbConnection;
        }
    }
}
