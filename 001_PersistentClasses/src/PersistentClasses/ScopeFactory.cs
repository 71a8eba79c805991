using System.Web;
using Telerik.OpenAccess;

namespace PersistentClasses
{
    /// <summary>
    /// Gives each request one object scope, kept in the request's Items, on the connection that the
    /// site's web.config names DatabaseConnection.
    /// </summary>
    public static class ScopeFactory
    {
        private const string ConnectionId = "DatabaseConnection";
        private const string ScopeKey = "PersistentClasses.ScopeFactory.Scope";

        public static IObjectScope GetScope(HttpContext context)
        {
            IObjectScope scope = (IObjectScope)context.Items[ScopeKey];
            if (scope == null)
            {
                scope = Database.Get(ConnectionId).GetObjectScope();
                context.Items[ScopeKey] = scope;
            }
            return scope;
        }
    }
}
