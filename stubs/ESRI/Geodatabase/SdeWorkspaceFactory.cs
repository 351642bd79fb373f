// Stand-in for the host library's connection to the geodatabase server (ESRI.ArcGIS.DataSourcesGDB):
// Open logs in to the MariaDB server of stubs/sde with the property set's USER and PASSWORD, so the
// server checks them. Host and port come from SDE_HOST and SDE_PORT, which point at this machine,
// else from SERVER and INSTANCE.
namespace ESRI.ArcGIS.DataSourcesGDB
{
    using System;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;
    using MySqlConnector;

    public partial class SdeWorkspaceFactoryClass : IWorkspaceFactory
    {
        public IWorkspace Open(IPropertySet connectionProperties, int hWnd)
        {
            // The server's user names are lower case, as Oracle's are case-insensitive.
            string user = Convert.ToString(connectionProperties.GetProperty("USER")).ToLowerInvariant();
            var builder = new MySqlConnectionStringBuilder
            {
                Server = Environment.GetEnvironmentVariable("SDE_HOST") ?? Convert.ToString(connectionProperties.GetProperty("SERVER")),
                Port = uint.Parse(Environment.GetEnvironmentVariable("SDE_PORT") ?? Convert.ToString(connectionProperties.GetProperty("INSTANCE"))),
                UserID = user,
                Password = Convert.ToString(connectionProperties.GetProperty("PASSWORD")),
                // Unqualified names resolve to the login user's own schema.
                Database = user,
                SslMode = MySqlSslMode.None,
            };
            var connection = new MySqlConnection(builder.ConnectionString);
            connection.Open();
            using (var command = new MySqlCommand("SET sql_mode='ORACLE,NO_BACKSLASH_ESCAPES'", connection))
                command.ExecuteNonQuery();
            return new SdeWorkspace(connection, user.ToUpperInvariant());
        }
    }
}

namespace ESRI.ArcGIS.esriSystem
{
    public partial interface IPropertySet
    {
        object GetProperty(string name);
    }
}
